' Builds a cash book for a chosen date range and shows it as a grid, three totals labels and a bar
' chart, with export to PDF, print, email and Excel. LoadLedger copies the picker dates into
' fields and starts a BackgroundWorker. BackgroundSearch_DoWork runs a set of SQL Compact queries:
' one set for the rows inside the range, and another for sums before the start, which give the
' opening balance. It then walks the range day by day and fills four shared tables: ledger lines,
' category totals, month totals and a print copy. RunWorkerCompleted binds those tables to the
' controls. The chart, export and print handlers only read the tables the last search built.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports System.Globalization
Imports OfficeOpenXml.Style

Public Class BusinessBookReport

    'Database Variable
    Dim connectionstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Built once with the form. The queries in BackgroundSearch_DoWork declare a local connection
    ''' with the same name, which hides this field while they run.
    ''' </summary>
    Dim SqlCon As SqlCeConnection = New SqlCeConnection(connectionstring)
    ''' <summary>
    ''' Currency symbol of the en-IN culture. It is put in front of every amount shown in the labels
    ''' and the chart.
    ''' </summary>
    Dim CurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol

    'Data Variable

    Dim StartDate As Date
    ''' <summary>
    ''' StartDate and EndDate are the working range that the worker reads. The day loop in
    ''' BackgroundSearch_DoWork moves StartDate forward until it passes EndDate, so after a search
    ''' StartDate holds EndDate plus one day.
    ''' </summary>
    Dim EndDate As Date
    ''' <summary>
    ''' ReportStartDate and ReportEndDate keep the range the user asked for. The day loop does not
    ''' change them, so the PDF period text and the export file names read these instead of
    ''' StartDate.
    ''' </summary>
    Dim ReportStartDate As Date
    Dim ReportEndDate As Date
    ''' <summary>
    ''' Ledger lines for the grid and for Excel. All five columns are strings, and amounts are
    ''' stored already formatted with N2 in en-IN. Rows are added by position, so the column order
    ''' must match every Rows.Add call.
    ''' </summary>
    Dim BusinessBookTable As New DataTable
    ''' <summary>
    ''' Category totals (name, amount) for the chart's category view. A category gets a row only
    ''' when its total over the range is above zero.
    ''' </summary>
    Dim TopTable As New DataTable
    ''' <summary>
    ''' Net flow for each calendar month 1 to 12. MonthCount keeps the month number so the chart can
    ''' sort on it.
    ''' </summary>
    Dim MonthTable As New DataTable
    ''' <summary>
    ''' Four-column copy of the ledger (Type is dropped). It is the data source the report layout
    ''' receives as DataSet2.
    ''' </summary>
    Dim BusinessBookPrintTable As New DataTable
    ''' <summary>
    ''' Set when the form is closed during a search, so that the completion handler closes the form
    ''' instead of updating controls.
    ''' </summary>
    Dim CancelEvent As Boolean = False
    ''' <summary>
    ''' Closing balance of the last search. The completion handler shows it with a Cr or Dr suffix.
    ''' </summary>
    Dim CurrentBusinessBalance As Decimal = 0
    ''' <summary>
    ''' "1" draws the chart from TopTable and "2" from MonthTable. The two chart buttons switch it.
    ''' </summary>
    Dim TopCategoryMode As String = "1"
    ''' <summary>
    ''' Sum of outflows for the range: cash transfers, sale returns and client refunds, supplier
    ''' payments, payroll, expenses and debit adjustments. It is reset at the start of each search.
    ''' </summary>
    Dim CurrentExpense As Decimal = 0
    ''' <summary>
    ''' Sum of inflows for the range: sales, client receipts, supplier refunds and credit
    ''' adjustments. Total Inflow minus Total Outflow gives the Net Flow label.
    ''' </summary>
    Dim CurrentIncome As Decimal = 0

    'Email
    Dim IsEmailSending As Boolean = False
    ''' <summary>
    ''' IsEmailSending, just above, is checked first by every export, print and email click handler;
    ''' when it is True they do nothing. The Shown handler sets it. HeaderPrintTable is refetched on
    ''' each report run and passed to the report as DataSet1.
    ''' </summary>
    Dim HeaderPrintTable As New DataTable
    ''' <summary>
    ''' Full path of the PDF written by the last DoOperation call: the temp subfolder plus the
    ''' generated file name.
    ''' </summary>
    Dim SaveFilePath As String = String.Empty

    ''' <summary>
    ''' Runs once when the form opens. It checks the view right, sets a default range ending today,
    ''' prepares the four tables and starts the first search.
    ''' </summary>
    Private Sub frmreportwisebusiness_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'set icon
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Form(Module) access permission check
        If UserRights.IsAllowed("business_book_report", "View") = False Then
            ' Exit Sub stops the rest of Load from running, so a refused user never starts the
            ' background search.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Close()
            Exit Sub
        End If

        'Set Dates
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UptoPicker.Value = Now
        ' These assignments are repeated by LoadLedger, which reads the pickers again. They only
        ' matter for the group caption shown before the search finishes.
        StartDate = FromPicker.Value.Date
        EndDate = UptoPicker.Value.Date
        ReportStartDate = FromPicker.Value.Date
        ReportEndDate = UptoPicker.Value.Date
        DataGroup.Text = "Business book from " & Format(StartDate, "dd-MMM-yyyy") & " to " & Format(EndDate, "dd-MMM-yyyy")

        ' The grid stays hidden and the no-records image shows until the first search completes.
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        LedgerGrid.Visible = False

        ' The columns must exist before LoadLedger runs, because the worker adds rows by position.
        ' Each table gets its columns only once, here; later searches only clear their rows.
        CreateAdjustmentAddColumn()
        CreateCustomColumn()
        CreateMonthlyColumn()
        CreateCustomPrintColumn()
        LoadLedger()
    End Sub

    ''' <summary>
    ''' Ledger columns: date, description, category, and Debit and Credit as formatted text. An
    ''' empty string marks the side that is not used.
    ''' </summary>
    Private Sub CreateAdjustmentAddColumn()
        BusinessBookTable.Columns.Add("TranDate", GetType(String))
        BusinessBookTable.Columns.Add("Description", GetType(String))
        BusinessBookTable.Columns.Add("Type", GetType(String))
        BusinessBookTable.Columns.Add("Debit", GetType(String))
        BusinessBookTable.Columns.Add("Credit", GetType(String))
    End Sub

    ''' <summary>
    ''' Category totals keep Amount as a Decimal so that GenerateCustomGraph can sort the rows by
    ''' value.
    ''' </summary>
    Private Sub CreateCustomColumn()
        TopTable.Columns.Add("Type", GetType(String))
        TopTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' MonthCount is an Integer so that the month view sorts 12 before 9 numerically and not as
    ''' text.
    ''' </summary>
    Private Sub CreateMonthlyColumn()
        MonthTable.Columns.Add("MonthCount", GetType(Integer))
        MonthTable.Columns.Add("Type", GetType(String))
        MonthTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Print layout columns. DataSet2 in the report reads them by name, so renaming them affects
    ''' the embedded report.
    ''' </summary>
    Private Sub CreateCustomPrintColumn()
        BusinessBookPrintTable.Columns.Add("TranDate", GetType(String))
        BusinessBookPrintTable.Columns.Add("Particulars", GetType(String))
        BusinessBookPrintTable.Columns.Add("DebitAmt", GetType(String))
        BusinessBookPrintTable.Columns.Add("CreditAmt", GetType(String))
    End Sub
    'SEARCH
    Public Sub LoadLedger()
        ' Only one search can run at a time. A second click while the worker is busy shows a
        ' message and leaves the current run alone.
        If BackgroundSearch.IsBusy <> True Then
            'Starts the Asynchronous process.
            'This process will call BackgroundSearch_DoWork
            StartDate = FromPicker.Value.Date
            EndDate = UptoPicker.Value.Date
            ' The pickers are read here on the UI thread and copied into fields. DoWork runs on a
            ' worker thread and uses only these fields, never the controls.
            ReportStartDate = FromPicker.Value.Date
            ReportEndDate = UptoPicker.Value.Date
            DataGroup.Text = "Business book from " & Format(StartDate, "dd-MMM-yyyy") & " to " & Format(EndDate, "dd-MMM-yyyy")
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' The grid is bound to a copy so it is not attached to BusinessBookTable while DoWork
            ' clears and refills that table on another thread. The completion handler binds the
            ' real table again.
            LedgerGrid.DataSource = BusinessBookTable.Copy()
            LedgerGrid.Visible = False
            ' Starts BackgroundSearch_DoWork. RunWorkerCompleted follows on the UI thread, whether
            ' DoWork succeeds or throws.
            BackgroundSearch.RunWorkerAsync()
        Else
            ' Shown when a search is still running. It is also reached from the quick-range
            ' labels, which change the pickers before calling this method.
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It loads the range data, works out the opening balance from sums
    ''' dated before StartDate, and walks each day to add ledger lines and running totals. It then
    ''' adds the closing balance, builds category and month totals, and copies the ledger into the
    ''' print table. Any exception here reaches the completion handler as e.Error.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundSearch.DoWork
        ' Every search rebuilds all four shared tables and both flow totals from nothing. Without
        ' this, rows from the previous search would build up.
        BusinessBookTable.Clear()
        TopTable.Clear()
        MonthTable.Clear()
        BusinessBookPrintTable.Clear()
        CurrentIncome = 0
        CurrentExpense = 0

        'Local variable
        Dim _OpeningSale As Decimal = 0
        Dim _OpeningClientPayment As Decimal = 0
        Dim _OpeningSupplierPayment As Decimal = 0
        Dim _OpeningSupplierRefund As Decimal = 0
        Dim _OpeningPayrollExpense As Decimal = 0
        Dim _OpeningExpense As Decimal = 0
        Dim _OpeningCashTransfer As Decimal = 0
        Dim _OpeningSaleReturn As Decimal = 0
        ' These opening sums stay zero when a query returns no row or a NULL sum, so a category
        ' with no history adds nothing to the opening balance.
        Dim _DebitAdjustment As Decimal = 0
        Dim _CreditAdjustment As Decimal = 0
        Dim Remark As String = String.Empty

        'Sql query for all income and expense transaction from payment register
        Dim SqlQuery As String = String.Empty
        ' Style 101 turns the dates into mm/dd/yyyy text. The day loop later matches rows by
        ' comparing this text to SearchDate, so the two formats must stay the same.
        SqlQuery = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, AccountType, Amount, FullName, ReturnTranId, PReturnId, PaymentMode, PaymentRef, Remarks from PaymentRegister WHERE TranDate >= @FromDate and TranDate < @ToDate and Deleted = 0"
        Dim BusinessDataTable As New DataTable
        ' Each query opens and disposes its own connection. The adapter's Fill opens and closes
        ' this unopened connection by itself.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                ' The upper bound is the day after EndDate with a strict less-than. Rows with any
                ' time of day on EndDate are included, and rows on the next day are not.
                Cmd.Parameters.AddWithValue("ToDate", EndDate.AddDays(1))
                Using da As New SqlCeDataAdapter(Cmd)
                    da.Fill(BusinessDataTable)
                End Using
            End Using
        End Using

        'Sql query for credit and debit adjustment from accounts

        SqlQuery = "SELECT AdjAmt, Remarks, CONVERT(NVARCHAR(10), AdjDate, 101) AS AdjDate, AdjType from AccountAdjustments WHERE (AdjType = @AdjType1 OR AdjType = @AdjType2) and AccountType = @Type and AdjDate >= @FromDate and AdjDate < @ToDate and Deleted = 0"
        ' Only CASH-account adjustments of the two named kinds are loaded. AdjDate uses the same
        ' style 101 text, for matching by day and by month.
        Dim AdjustmentDataTable As New DataTable
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "CASH")
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                Cmd.Parameters.AddWithValue("ToDate", EndDate.AddDays(1))
                Cmd.Parameters.AddWithValue("AdjType1", "Credit Amount")
                Cmd.Parameters.AddWithValue("AdjType2", "Debit Amount")
                Using da As New SqlCeDataAdapter(Cmd)
                    da.Fill(AdjustmentDataTable)
                End Using
            End Using
        End Using

        'Sql query for supplier payments and refunds
        SqlQuery = "Select S.CompanyName, P.Amount, P.AccountType, CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.PReturnId from PaymentRegister P, SupplierRegister S WHERE S.Id = P.AccountId And P.AccountType = @Type And P.TranDate >= @FromDate and P.TranDate < @ToDate And P.Deleted = 0"
        ' Supplier rows are joined to the supplier register for the company name. PReturnId later
        ' separates payments (NULL) from refunds (not NULL).
        Dim SupplierDataTable As New DataTable
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "SUPPLIER")
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                Cmd.Parameters.AddWithValue("ToDate", EndDate.AddDays(1))
                Using da As New SqlCeDataAdapter(Cmd)
                    da.Fill(SupplierDataTable)
                End Using
            End Using
        End Using

        'Sql query for expenses
        SqlQuery = "SELECT E.ExpenseName, ER.Amount, CONVERT(NVARCHAR(10), ER.TranDate, 101) AS TranDate from ExpenseRegister ER, ExpenseMaster E WHERE E.Id = ER.Type and ER.TranDate >= @FromDate and ER.TranDate < @ToDate and ER.Deleted = 0"
        ' Expenses come from their own register, joined to the expense names, for the per-line
        ' description.
        Dim ExpenseDataTable As New DataTable
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                Cmd.Parameters.AddWithValue("ToDate", EndDate.AddDays(1))
                Using da As New SqlCeDataAdapter(Cmd)
                    da.Fill(ExpenseDataTable)
                End Using
            End Using
        End Using

        '-------------------------------------OPENING BALANCE-------------------------------------------------------
        'Sql query for cash sales
        SqlQuery = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and TranDate < @FromDate and Deleted = 0"
        ' Each opening query has the same shape: SUM over rows dated before StartDate, which
        ' returns a single row. The sum is NULL when no row matches, and the DBNull check then
        ' keeps the local at zero.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "SALE")
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    ' SUM without GROUP BY always returns one row, so the Else branch that closes
                    ' the reader is not expected to run. The Using block disposes the reader in
                    ' either case.
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningSale = ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for cash sale refunds---
        SqlQuery = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
        ' Sale-return rows count toward the opening balance only when ReturnTranId is set. The
        ' client-refund query below adds more to the same total.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "SALE RETURN")
                Cmd.Parameters.AddWithValue("TodayDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningSaleReturn = ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for client payment
        SqlQuery = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and TranDate < @FromDate and Deleted = 0 and ReturnTranId IS NULL"

        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                ' Client receipts are CLIENT rows with no ReturnTranId. CLIENT rows that have one
                ' are refunds and are summed separately below.
                Cmd.Parameters.AddWithValue("Type", "CLIENT")
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningClientPayment = ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for client refund
        SqlQuery = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
        ' Client refunds are added to _OpeningSaleReturn and not to their own variable, so they
        ' are taken off the opening balance as part of sale returns.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "CLIENT")
                Cmd.Parameters.AddWithValue("TodayDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningSaleReturn = _OpeningSaleReturn + ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for supplier payment
        SqlQuery = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and TranDate < @FromDate and Deleted = 0 and PReturnId IS NULL"
        ' Supplier rows with no PReturnId are outflows. The next query takes rows with one, which
        ' are refunds and count as inflows.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "SUPPLIER")
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningSupplierPayment = ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for supplier refund
        SqlQuery = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and TranDate < @FromDate and Deleted = 0 and NOT PReturnId IS NULL"
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "SUPPLIER")
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningSupplierRefund = ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for payroll expense
        SqlQuery = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and TranDate < @FromDate and Deleted = 0"
        ' Payroll is the whole EMPLOYEE sum before the start date, with no refund split.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "EMPLOYEE")
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningPayrollExpense = ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for cash transfer
        SqlQuery = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
        ' Only cash transfers whose PaymentMode is exactly 'Cash' reduce the balance. The day loop
        ' and the month totals apply the same filter.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "CASH TRANSFER")
                Cmd.Parameters.AddWithValue("Mode", "Cash")
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningCashTransfer = ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using


        'Sql query for expense
        SqlQuery = "SELECT Sum(Amount) as Expr1 from ExpenseRegister WHERE TranDate < @FromDate and Deleted = 0"
        ' Expenses come from ExpenseRegister and not PaymentRegister, with only the date and
        ' Deleted filters.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("FromDate", StartDate)
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _OpeningExpense = ReadReg.Item("Expr1")
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for debit adjustment
        SqlQuery = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AccountType = @Type and AdjType = @AdjType and AdjDate < @TodayDate and Deleted = 0"
        ' The Type parameter is the CASH account, matching the filter of the in-range adjustment
        ' query.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "CASH")
                Cmd.Parameters.AddWithValue("TodayDate", StartDate)
                Cmd.Parameters.AddWithValue("AdjType", "Debit Amount")
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            ' The sum comes back as an object, and Val converts it to a number
                            ' before it is added.
                            _DebitAdjustment = _DebitAdjustment + Val(ReadReg.Item("Expr1"))
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        'Sql query for credit adjustment
        SqlQuery = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AccountType = @Type and AdjType = @AdjType and AdjDate < @TodayDate and Deleted = 0"
        ' Credit adjustments raise the opening balance; the debit adjustments above lower it.
        Using SqlCon As New SqlCeConnection(connectionstring)
            Using Cmd As New SqlCeCommand(SqlQuery, SqlCon)
                Cmd.Parameters.AddWithValue("Type", "CASH")
                Cmd.Parameters.AddWithValue("TodayDate", StartDate)
                Cmd.Parameters.AddWithValue("AdjType", "Credit Amount")
                SqlCon.Open()
                Using ReadReg As SqlCeDataReader = Cmd.ExecuteReader
                    If ReadReg.Read Then
                        If ReadReg.Item("Expr1") Is DBNull.Value = False Then
                            _CreditAdjustment = _CreditAdjustment + Val(ReadReg.Item("Expr1"))
                        End If
                    Else
                        ReadReg.Close()
                    End If
                End Using
            End Using
        End Using

        ' Opening balance = sales + client receipts + supplier refunds + credit adjustments −
        ' supplier payments − expenses − payroll − cash transfers − sale returns − debit
        ' adjustments. Example: 1000 + 500 + 0 + 100 − 300 − 200 − 0 − 50 − 20 − 30 gives 1000.
        Dim _OpeningBalance As Decimal = (_OpeningSale) + (_OpeningClientPayment)
        _OpeningBalance = _OpeningBalance + (_OpeningSupplierRefund)
        _OpeningBalance = _OpeningBalance + _CreditAdjustment
        _OpeningBalance = _OpeningBalance - (_OpeningSupplierPayment)
        _OpeningBalance = _OpeningBalance - (_OpeningExpense)
        _OpeningBalance = _OpeningBalance - (_OpeningPayrollExpense)
        _OpeningBalance = _OpeningBalance - (_OpeningCashTransfer)
        _OpeningBalance = _OpeningBalance - (_OpeningSaleReturn)
        _OpeningBalance = _OpeningBalance - (_DebitAdjustment)

        ' The sign decides the column. Zero or more goes under Credit; a negative balance such as
        ' −250 is shown as 250.00 under Debit. This row is always the first ledger row, which the
        ' Excel export relies on.
        If _OpeningBalance >= 0 Then
            BusinessBookTable.Rows.Add("", "Opening Balance", "", "", _OpeningBalance.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
        Else
            BusinessBookTable.Rows.Add("", "Opening Balance", "", (_OpeningBalance * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN")), "")
        End If

        '--------------------------------Data LOOP----------------------------------------------
        'Sale, SaleReturn, ClientWiseList, SupplierWiseList, EmployeeWiseList, Expense, Adjustment
        Dim TodaySales As Decimal = 0
        ' The Today values hold one day's sums and are reset on each pass. The unprefixed totals
        ' further down add up over the whole range and feed TopTable and the closing balance.
        Dim TodayClientPayments As Decimal = 0
        Dim TodaySupplierPayments As Decimal = 0
        Dim TodayPayrollExpenses As Decimal = 0
        Dim TodayExpenses As Decimal = 0
        Dim TodayCashTransfers As Decimal = 0
        Dim TodaySaleReturns As Decimal = 0
        Dim TodayCreditAdjustments As Decimal = 0
        Dim TodayDebitAdjustments As Decimal = 0

        Dim Sales As Decimal = 0
        Dim ClientPayments As Decimal = 0
        Dim SupplierPayments As Decimal = 0
        Dim SupplierRefunds As Decimal = 0
        Dim PayrollExpenses As Decimal = 0
        Dim Expenses As Decimal = 0
        Dim CashTransfers As Decimal = 0
        Dim SaleReturns As Decimal = 0
        Dim CreditAdjustments As Decimal = 0
        Dim DebitAdjustments As Decimal = 0
        Dim SearchDate As String = String.Empty


        'LOOP THROUGH DATE RANGE
        While StartDate <= EndDate

            ' SearchDate is built as MM/dd/yyyy with leading zeros, the same text SQL style 101
            ' produces. Month 3, day 5 of year Y gives "03/05/Y", which matches TranDate exactly
            ' in the Select and Compute filters.
            If StartDate.Month < 10 Then
                SearchDate = "0" & StartDate.Month
            Else
                SearchDate = StartDate.Month
            End If
            If StartDate.Day < 10 Then
                SearchDate = SearchDate & "/" & "0" & StartDate.Day & "/" & StartDate.Year
            Else
                SearchDate = SearchDate & "/" & StartDate.Day & "/" & StartDate.Year
            End If
            ' Daily values are reset before each day's Compute calls. The two adjustment values
            ' are not in this list.
            TodaySales = 0
            TodayClientPayments = 0
            TodaySupplierPayments = 0
            TodayPayrollExpenses = 0
            TodayExpenses = 0
            TodayCashTransfers = 0
            TodaySaleReturns = 0

            'Cash Sales +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            TodaySales = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'SALE' and TranDate = '" & SearchDate & "'")), "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'SALE' and TranDate = '" & SearchDate & "'"))
            ' Sales and sale returns appear as one summed line per day, and only when that day's
            ' sum is above zero. Client, supplier, expense and adjustment rows each get their own
            ' line.
            If TodaySales > 0 Then
                Sales = Sales + TodaySales
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  By Cash Sales", "Sales", "", TodaySales.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
            End If

            'Cash Sales Returns-------------------------------------------------------------------------------------------------------

            TodaySaleReturns = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and TranDate = '" & SearchDate & "'")), "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and TranDate = '" & SearchDate & "'"))
            ' A day's SALE RETURN sum is added to SaleReturns and written as a Debit line under
            ' Payments.
            If TodaySaleReturns > 0 Then
                SaleReturns = SaleReturns + TodaySaleReturns
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  By Refund (Sale Return)", "Payments", TodaySaleReturns.ToString("N2", CultureInfo.GetCultureInfo("en-IN")), "")
            End If

            'Client Payments
            Dim ClientRows() As DataRow = BusinessDataTable.Select("AccountType = 'CLIENT' and TranDate = '" & SearchDate & "' and ReturnTranId IS NULL")
            ' Particular and TranRemark are declared outside the loop and rebuilt for each client
            ' row from FullName.
            Dim ClientAmt As Decimal = 0
            Dim Particular As String = String.Empty
            Dim TranRemark As String = String.Empty
            Dim PayRef As String = String.Empty
            ' Each client receipt becomes its own Credit line. The description gets the cleaned
            ' remark, the payment mode and the reference when Remarks is present.
            For Each row As DataRow In ClientRows
                Particular = row("FullName").ToString
                If row("Remarks") Is DBNull.Value = False Then
                    TranRemark = row("Remarks").ToString
                    ' The remark is cleaned of the "Sale Invoice" text and of brackets. A remark
                    ' "Sale Invoice (12)" becomes " 12", which gives a description like "Name -
                    ' 12 - Cash".
                    TranRemark = TranRemark.Replace("Sale Invoice", "")
                    TranRemark = TranRemark.Replace("(", "")
                    TranRemark = TranRemark.Replace(")", "")
                    If row("PaymentRef") Is DBNull.Value = False Then
                        PayRef = row("PaymentRef").ToString
                    End If
                    If PayRef <> "" Then
                        Particular = Particular & " - " & TranRemark & " - " & row("PaymentMode").ToString & " (" & PayRef & ")"
                    Else
                        Particular = Particular & " - " & TranRemark & " - " & row("PaymentMode").ToString
                    End If
                End If

                ' The amount is added to both the range total and the day total, and the same
                ' value is formatted into the Credit column.
                ClientAmt = Val(row("Amount"))
                ClientPayments = ClientPayments + ClientAmt
                TodayClientPayments = TodayClientPayments + ClientAmt

                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  By " & Particular, "Receipts", "", ClientAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
            Next

            'Client Refund -------------------------------------------------------------------------------------------------------
            Dim ClientRefundRows() As DataRow = BusinessDataTable.Select("AccountType = 'CLIENT' and TranDate = '" & SearchDate & "' and ReturnTranId IS NOT NULL")
            ' Client refunds (CLIENT rows with a ReturnTranId) are added to SaleReturns, so they
            ' become outflows in the closing balance and in the category totals.
            Dim ClientRefundAmt As Decimal = 0
            For Each row As DataRow In ClientRefundRows
                ClientRefundAmt = Val(row("Amount"))
                SaleReturns = SaleReturns + ClientRefundAmt
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  To " & row("FullName").ToString & " (Sale Return)", "Payments", ClientRefundAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN")), "")
            Next

            'Supplier Payments   -------------------------------------------------------------------------------------------------------
            Dim SupplierRows() As DataRow = SupplierDataTable.Select("AccountType = 'SUPPLIER' and TranDate = '" & SearchDate & "' and PReturnId Is NULL")
            ' Supplier payments are Debit lines under Payments, one line for each row, labelled
            ' with the company name.
            Dim SupplierAmt As Decimal = 0
            For Each row As DataRow In SupplierRows
                SupplierAmt = Val(row("Amount"))
                TodaySupplierPayments = TodaySupplierPayments + SupplierAmt
                SupplierPayments = SupplierPayments + SupplierAmt
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  To " & row("CompanyName").ToString, "Payments", SupplierAmt.ToString("N2", CultureInfo.GetCultureInfo("en-In")), "")
            Next

            'Supplier Refund  -------------------------------------------------------------------------------------------------------
            Dim SupplierRefundRows() As DataRow = SupplierDataTable.Select("AccountType = 'SUPPLIER' and TranDate = '" & SearchDate & "' and PReturnId IS NOT NULL")
            ' SupplierRefundCount holds each row's amount despite its name. SupplierRefunds adds
            ' them up over the range as inflow.
            Dim SupplierRefundAmt As Decimal = 0
            Dim SupplierRefundCount As Decimal = 0
            For Each row As DataRow In SupplierRefundRows
                SupplierRefundCount = Val(row("Amount"))
                SupplierRefundAmt = SupplierRefundAmt + SupplierRefundCount
                SupplierRefunds = SupplierRefunds + SupplierRefundCount
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  By " & row("CompanyName").ToString, "Receipts", "", SupplierRefundCount.ToString("N2", CultureInfo.GetCultureInfo("en-In")))
            Next

            'Employee Payments------------------------------
            TodayPayrollExpenses = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and TranDate = '" & SearchDate & "'")), "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and TranDate = '" & SearchDate & "'"))
            ' Payroll is one summed Debit line per day, added only when the day's total is above
            ' zero.
            If TodayPayrollExpenses > 0 Then
                PayrollExpenses = PayrollExpenses + TodayPayrollExpenses
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  To Payroll Expenses", "Payments", TodayPayrollExpenses.ToString("N2", CultureInfo.GetCultureInfo("en-IN")), "")
            End If

            'expense-----------------------
            Dim ExpenseRows() As DataRow = ExpenseDataTable.Select("TranDate = '" & SearchDate & "'")
            ' Each expense row becomes its own Debit line, named after its expense type.
            Dim ExpenseAmt As Decimal = 0
            For Each row As DataRow In ExpenseRows
                ExpenseAmt = Val(row("Amount"))
                TodayExpenses = TodayExpenses + ExpenseAmt
                Expenses = Expenses + ExpenseAmt
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  To " & row("ExpenseName").ToString, "Expenses", ExpenseAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN")), "")
            Next

            'Cash Transfer---------------
            TodayCashTransfers = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and TranDate = '" & SearchDate & "'")), "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and TranDate = '" & SearchDate & "'"))
            ' The day's cash transfer amount is added to the outflow total right away, even when
            ' it is zero. Cash transfers never get a TopTable row, so they count in Total Outflow
            ' but do not show in the category chart.
            CurrentExpense = CurrentExpense + TodayCashTransfers
            If TodayCashTransfers > 0 Then
                CashTransfers = CashTransfers + TodayCashTransfers
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), "  To Cash Transfer", "Cash Transfers", TodayCashTransfers.ToString("N2", CultureInfo.GetCultureInfo("en-IN")), "")
            End If

            'Credit Adjustment-------------------------------
            Dim CreditAdjustmentRows() As DataRow = AdjustmentDataTable.Select("AdjType = 'Credit Amount' and AdjDate = '" & SearchDate & "'")
            ' Credit adjustments are Credit lines under Adjustments. Their description comes from
            ' the remark below.
            Dim CreditAdjustmentAmt As Decimal = 0
            For Each row As DataRow In CreditAdjustmentRows
                Remark = String.Empty
                If row("Remarks") Is DBNull.Value = False Then
                    Remark = row("Remarks").ToString
                    If Remark.Length > 0 Then
                        ' Remarks longer than 50 characters are cut to their first 50 before being
                        ' put in brackets. An empty or NULL remark gives just the bare label.
                        If Remark.Length <= 50 Then
                            Remark = "  Credit Adjustment (" & Remark & ")"
                        Else
                            Remark = "  Credit Adjustment (" & Remark.Substring(0, 50) & ")"
                        End If
                    Else
                        Remark = "  Credit Adjustment"
                    End If
                Else
                    Remark = "  Credit Adjustment"
                End If
                CreditAdjustmentAmt = Val(row("AdjAmt"))
                TodayCreditAdjustments = TodayCreditAdjustments + CreditAdjustmentAmt
                CreditAdjustments = CreditAdjustments + CreditAdjustmentAmt
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), Remark, "Adjustments", "", CreditAdjustmentAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
            Next

            'Debit Adjustment-------------------------------
            Dim DebitAdjustmentRows() As DataRow = AdjustmentDataTable.Select("AdjType = 'Debit Amount' and AdjDate = '" & SearchDate & "'")
            ' The debit adjustment branch matches the credit one, except that the amount goes in
            ' the Debit column and is added to DebitAdjustments.
            Dim DebitAdjustmentAmt As Decimal = 0
            For Each row As DataRow In DebitAdjustmentRows
                Remark = String.Empty
                If row("Remarks") Is DBNull.Value = False Then
                    Remark = row("Remarks").ToString
                    If Remark.Length > 0 Then
                        If Remark.Length <= 50 Then
                            Remark = "  Debit Adjustment (" & Remark & ")"
                        Else
                            Remark = "  Debit Adjustment (" & Remark.Substring(0, 50) & ")"
                        End If
                    Else
                        Remark = "  Debit Adjustment"
                    End If
                Else
                    Remark = "  Debit Adjustment"
                End If
                DebitAdjustmentAmt = Val(row("AdjAmt"))
                TodayDebitAdjustments = TodayDebitAdjustments + DebitAdjustmentAmt
                DebitAdjustments = DebitAdjustments + DebitAdjustmentAmt
                BusinessBookTable.Rows.Add(Format(StartDate, "dd-MM-yyyy"), Remark, "Adjustments", DebitAdjustmentAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN")), "")
            Next

            'Go for next date from search result
            StartDate = StartDate.AddDays(1)
        End While

        'Adding total sales , total sales return amount to the top table for stats
        If Sales > 0 Then
            ' Each category gets a TopTable row and a share of inflow or outflow only when its
            ' range total is above zero. With every total positive, CurrentIncome − CurrentExpense
            ' equals the closing balance minus the opening balance.
            TopTable.Rows.Add("Sales", Sales)
            CurrentIncome = CurrentIncome + Sales
        End If

        If SaleReturns > 0 Then
            TopTable.Rows.Add("Sale Returns", SaleReturns)
            CurrentExpense = CurrentExpense + SaleReturns
        End If

        'Adding amount to the top table for stats
        If ClientPayments > 0 Then
            TopTable.Rows.Add("Client Sales", ClientPayments)
            CurrentIncome = CurrentIncome + ClientPayments
        End If

        'Adding amount to the top table for stats
        If SupplierPayments Then
            ' The Decimal is converted to Boolean here, so any non-zero total passes this test,
            ' not only a positive one.
            TopTable.Rows.Add("Supplier Payments", SupplierPayments)
            CurrentExpense = CurrentExpense + SupplierPayments
        End If

        'Adding amount to the top table for stats
        If SupplierRefunds > 0 Then
            TopTable.Rows.Add("Supplier Refunds", SupplierRefunds)
            CurrentIncome = CurrentIncome + SupplierRefunds
        End If

        'Adding total payroll expense to the top table for stats
        If PayrollExpenses > 0 Then
            TopTable.Rows.Add("Payroll Expenses", PayrollExpenses)
            CurrentExpense = CurrentExpense + PayrollExpenses
        End If

        'Adding total expense to the top table for stats
        If Expenses > 0 Then
            TopTable.Rows.Add("Expenses", Expenses)
            CurrentExpense = CurrentExpense + Expenses
        End If

        'Adding total credit adjustment to the top table for stats
        If CreditAdjustments > 0 Then
            TopTable.Rows.Add("Credit Adjustments", CreditAdjustments)
            CurrentIncome = CurrentIncome + CreditAdjustments
        End If

        'Adding total debit adjustment to the top table for stats
        If DebitAdjustments > 0 Then
            TopTable.Rows.Add("Debit Adjustments", DebitAdjustments)
            CurrentExpense = CurrentExpense + DebitAdjustments
        End If

        ' Closing balance = opening balance plus inflows in the range minus outflows in the range,
        ' the same formula as the opening balance. Example: opening 1000, sales 400, client
        ' receipts 100, expenses 250 gives 1250.
        Dim ClosingBalance As Decimal = _OpeningBalance + Sales + ClientPayments
        ClosingBalance = ClosingBalance + SupplierRefunds
        ClosingBalance = ClosingBalance + CreditAdjustments
        ClosingBalance = ClosingBalance - (SupplierPayments)
        ClosingBalance = ClosingBalance - (PayrollExpenses)
        ClosingBalance = ClosingBalance - (Expenses)
        ClosingBalance = ClosingBalance - CashTransfers
        ClosingBalance = ClosingBalance - SaleReturns
        ClosingBalance = ClosingBalance - DebitAdjustments

        ' Same sign rule as the opening row. This row is always the last ledger row, which the
        ' Excel export bolds.
        If ClosingBalance >= 0 Then
            BusinessBookTable.Rows.Add("", "Closing Balance", "", "", ClosingBalance.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
        Else
            BusinessBookTable.Rows.Add("", "Closing Balance", "", (ClosingBalance * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN")), "")
        End If

        ' Saved for the TotalLabel text set on the UI thread after the worker finishes.
        CurrentBusinessBalance = ClosingBalance
        '------------------------------------------------------------------------------------
        'Generate Monthly Wise Balance
        Dim CurrentMonthClosingBalance As Decimal = 0
        ' The month totals reuse the range total variables. From this point they hold one month's
        ' values, which is fine because TopTable and the closing balance were built above.
        Dim MonthCounter As Integer = 1
        Dim MonthNameCounter As String = "1"
        Dim MonthName As String = String.Empty
        MonthTable.Clear()
        ' All twelve months always get a row, including months outside the range, which get 0.
        While MonthCounter <= 12
            If MonthCounter < 10 Then
                MonthNameCounter = "0" & MonthCounter.ToString
            Else
                MonthNameCounter = MonthCounter.ToString
            End If

            Sales = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'SALE' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'SALE' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            SaleReturns = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            ClientPayments = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'CLIENT' and ReturnTranId IS NULL and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'CLIENT' and ReturnTranId IS NULL and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            ' Client refunds are added to the month's sale returns, as in the day loop.
            SaleReturns = SaleReturns + IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'CLIENT' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*' and ReturnTranId IS NOT NULL")) = True, "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'CLIENT' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*' and ReturnTranId IS NOT NULL"))

            SupplierPayments = IIf(IsDBNull(SupplierDataTable.Compute("SUM(Amount)", "AccountType = 'SUPPLIER' and PReturnId IS NULL and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", SupplierDataTable.Compute("SUM(Amount)", "AccountType = 'SUPPLIER' and PReturnId IS NULL and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            SupplierRefunds = IIf(IsDBNull(SupplierDataTable.Compute("SUM(Amount)", "AccountType = 'SUPPLIER' and PReturnId IS NOT NULL and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", SupplierDataTable.Compute("SUM(Amount)", "AccountType = 'SUPPLIER' and PReturnId IS NOT NULL and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            PayrollExpenses = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            Expenses = IIf(IsDBNull(ExpenseDataTable.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", ExpenseDataTable.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            CashTransfers = IIf(IsDBNull(BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", BusinessDataTable.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            CreditAdjustments = IIf(IsDBNull(AdjustmentDataTable.Compute("SUM(AdjAmt)", "AdjType = 'Credit Amount' and Convert(AdjDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", AdjustmentDataTable.Compute("SUM(AdjAmt)", "AdjType = 'Credit Amount' and Convert(AdjDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            DebitAdjustments = IIf(IsDBNull(AdjustmentDataTable.Compute("SUM(AdjAmt)", "AdjType = 'Debit Amount' and Convert(AdjDate, 'System.String') LIKE '" & MonthNameCounter & "/*'")) = True, "0", AdjustmentDataTable.Compute("SUM(AdjAmt)", "AdjType = 'Debit Amount' and Convert(AdjDate, 'System.String') LIKE '" & MonthNameCounter & "/*'"))

            ' Each month's value is its net flow only; the opening balance is not carried into it.
            CurrentMonthClosingBalance = Sales + ClientPayments + SupplierRefunds + CreditAdjustments

            CurrentMonthClosingBalance = CurrentMonthClosingBalance - (SupplierPayments)

            CurrentMonthClosingBalance = CurrentMonthClosingBalance - (PayrollExpenses)

            CurrentMonthClosingBalance = CurrentMonthClosingBalance - (Expenses)

            CurrentMonthClosingBalance = CurrentMonthClosingBalance - CashTransfers

            CurrentMonthClosingBalance = CurrentMonthClosingBalance - SaleReturns

            CurrentMonthClosingBalance = CurrentMonthClosingBalance - DebitAdjustments

            ' The short month name goes into the Type column, which the chart uses as the bar
            ' label.
            Select Case MonthCounter
                Case 1
                    MonthName = "Jan"
                Case 2
                    MonthName = "Feb"
                Case 3
                    MonthName = "Mar"
                Case 4
                    MonthName = "Apr"
                Case 5
                    MonthName = "May"
                Case 6
                    MonthName = "Jun"
                Case 7
                    MonthName = "Jul"
                Case 8
                    MonthName = "Aug"
                Case 9
                    MonthName = "Sep"
                Case 10
                    MonthName = "Oct"
                Case 11
                    MonthName = "Nov"
                Case 12
                    MonthName = "Dec"
            End Select
            ' Month totals are rounded to two decimals before they are stored.
            MonthTable.Rows.Add(MonthCounter, MonthName, Math.Round(CurrentMonthClosingBalance, 2))
            MonthCounter = MonthCounter + 1
        End While

        'Generate Print Sheet value
        Dim NewTranDate As String = String.Empty
        ' The print table gets the same rows in the same order, without the Type column. It must
        ' be filled after the closing row is added so the printout ends on it.
        Dim NewParticular As String = String.Empty
        Dim DebitAmount As String = String.Empty
        Dim CreditAmount As String = String.Empty
        BusinessBookPrintTable.Clear()
        ' Strings are copied as they are, so the printout shows the same N2 en-IN formatting as
        ' the grid.
        For Each row As DataRow In BusinessBookTable.Rows
            NewTranDate = row("TranDate").ToString
            NewParticular = row("Description").ToString
            DebitAmount = row("Debit").ToString
            CreditAmount = row("Credit").ToString
            BusinessBookPrintTable.Rows.Add(NewTranDate, NewParticular, DebitAmount, CreditAmount)
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork finishes. It is the only place the filled tables are
    ''' bound to controls and the labels and chart are refreshed.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' The form was closed during the search. FormClosing cancelled that close, so it is done
        ' here now that the worker has stopped.
        If CancelEvent = True Then
            Close()
            CancelEvent = False
        Else
            LoadingImage.Visible = False
            ' On a worker exception the partial ledger is cleared and hidden. The labels and chart
            ' keep their previous values.
            If e.Error IsNot Nothing Then
                BusinessBookTable.Clear()
                NoRecordsImage.Visible = True
                LedgerGrid.Visible = False
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The opening and closing rows are always added, so a successful search that does not
            ' throw never ends here with zero rows.
            If BusinessBookTable.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                LedgerGrid.Visible = False
            Else
                NoRecordsImage.Visible = False
                LedgerGrid.Visible = True
            End If
            LedgerGrid.RowTemplate.Height = 30
            ' Binding the real table replaces the copy set in LoadLedger.
            LedgerGrid.DataSource = BusinessBookTable
            LedgerGrid.ClearSelection()
            LedgerGrid.PerformLayout()

            ' The suffix only depends on the sign; the number keeps its minus sign. A balance of
            ' −250 shows as "−250.00 Dr".
            If CurrentBusinessBalance >= 0 Then
                TotalLabel.Text = CurrencySymbol & " " & CurrentBusinessBalance.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " Cr"
            Else
                TotalLabel.Text = CurrencySymbol & " " & CurrentBusinessBalance.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " Dr"
            End If
            ' Inflow and outflow come from the shared totals the worker built, so they cover only
            ' the searched range and leave out the opening balance.
            QuickInfo1Label.Text = "Total Inflow : " & CurrencySymbol & " " & CurrentIncome.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

            QuickInfo2Label.Text = "Total Outflow : " & CurrencySymbol & " " & CurrentExpense.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

            QuickInfo3Label.Text = "Net Flow : " & CurrencySymbol & " " & (CurrentIncome - CurrentExpense).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

            ' Net flow colour: red when outflow is greater than inflow, green otherwise, including
            ' zero.
            If (CurrentIncome - CurrentExpense) < 0 Then
                QuickInfo3Label.ForeColor = Color.Red
            Else
                QuickInfo3Label.ForeColor = Color.Green
            End If

            ' GenerateGraph only sets the chart's look. GenerateCustomGraph then draws the bars
            ' from whichever table TopCategoryMode selects.
            GenerateGraph()
            GenerateCustomGraph()
        End If
    End Sub

    ''' <summary>
    ''' Hides grid lines, axis lines, axis labels and tick marks on the first chart area, so only
    ''' the bars and their text labels show. It sets fixed values, so calling it after each search
    ''' changes nothing more.
    ''' </summary>
    Private Sub GenerateGraph()
        Chart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        Chart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        Chart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        Chart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        Chart.ChartAreas(0).AxisX.LineWidth = 0
        Chart.ChartAreas(0).AxisY.LineWidth = 0
        Chart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        Chart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        Chart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        Chart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        Chart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        Chart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
    End Sub

    ''' <summary>
    ''' Redraws Series1 from TopTable or MonthTable, depending on TopCategoryMode. It is called
    ''' after each search and from the two mode buttons.
    ''' </summary>
    Private Sub GenerateCustomGraph()
        ' While a search runs the tables are being refilled; the chart is drawn when it completes.
        If BackgroundSearch.IsBusy Then
            Exit Sub
        End If
        ' The old points are cleared first, so each call draws a full new set.
        Chart.Series("Series1").Points.Clear()
        ' An empty table exits before any point is added, which leaves the chart empty.
        If TopCategoryMode = "1" Then
            Dim ctr As Integer = 0
            Dim RowCount As Integer = TopTable.Rows.Count
            If RowCount <= 0 Then
                Exit Sub
            End If
            ' The table is padded to 12 rows with blank, zero rows so the bar count stays the
            ' same. The padding stays in TopTable until the next search clears it. A second call
            ' finds 12 rows and adds nothing.
            If RowCount < 12 Then
                While RowCount <> 12
                    TopTable.Rows.Add("", 0)
                    RowCount = RowCount + 1
                End While
            End If

            ' TopTable is replaced by a sorted copy, so the points are added from the smallest
            ' amount to the largest. The copy keeps the Type and Amount columns.
            TopTable.DefaultView.Sort = "Amount ASC"
            TopTable = TopTable.DefaultView.ToTable()

            For Each row As DataRow In TopTable.Rows
                ' All points use X = 0, and the Y value is the amount. Points are placed in the
                ' order added, which ctr follows to label the point just added.
                Chart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                ' YValueMembers is given the amount on every pass. The point values come from
                ' AddXY, not from this property.
                Chart.Series("Series1").YValueMembers = Val(row("Amount"))
                If row("Type").ToString = "" Then
                    Chart.Series("Series1").Points(ctr).Label = ""
                Else
                    ' Category names longer than 20 characters are cut before " : " and the
                    ' formatted amount are added. Padding rows with an empty Type get no label.
                    If row("Type").ToString.Length > 20 Then
                        Chart.Series("Series1").Points(ctr).Label = row("Type").ToString.Substring(0, 20) & " : " & CurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        Chart.Series("Series1").Points(ctr).Label = row("Type").ToString & " : " & CurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
                ctr = ctr + 1
            Next
        Else
            Dim ctr As Integer = 0
            ' Month view: a finished search always leaves 12 month rows, so the padding step below
            ' is not reached after a normal run.
            Dim RowCount As Integer = MonthTable.Rows.Count
            If RowCount <= 0 Then
                Exit Sub
            End If
            If RowCount < 12 Then
                While RowCount <> 12
                    MonthTable.Rows.Add("", 0)
                    RowCount = RowCount + 1
                End While
            End If
            ' Sorting by MonthCount DESC adds December's point first and January's last.
            MonthTable.DefaultView.Sort = "MonthCount DESC"
            MonthTable = MonthTable.DefaultView.ToTable()

            For Each row As DataRow In MonthTable.Rows
                Chart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                Chart.Series("Series1").YValueMembers = Val(row("Amount"))
                If row("Type").ToString = "" Then
                    Chart.Series("Series1").Points(ctr).Label = ""
                Else
                    If row("Type").ToString.Length > 20 Then
                        Chart.Series("Series1").Points(ctr).Label = row("Type").ToString.Substring(0, 20) & " : " & CurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        Chart.Series("Series1").Points(ctr).Label = row("Type").ToString & " : " & CurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
                ctr = ctr + 1
            Next
        End If
        ' Lets the chart recompute its axis ranges for the new point values.
        Chart.ResetAutoValues()
    End Sub


    ''' <summary>
    ''' Switches to the category view, marks the category button as the active one (blue with white
    ''' text, the other grey) and redraws without a new search.
    ''' </summary>
    Private Sub CategoryButton_Click(sender As Object, e As EventArgs) Handles CategoryButton.Click
        TopCategoryMode = "1"
        MonthButton.BackColor = Color.FromArgb(224, 224, 224)
        MonthButton.ForeColor = Color.Black

        CategoryButton.BackColor = Color.FromArgb(25, 118, 210)
        CategoryButton.ForeColor = Color.White
        GenerateCustomGraph()
    End Sub

    ''' <summary>
    ''' Switches to the month view, swaps the button colours and redraws from the current
    ''' MonthTable.
    ''' </summary>
    Private Sub MonthButton_Click(sender As Object, e As EventArgs) Handles MonthButton.Click
        TopCategoryMode = "2"

        CategoryButton.BackColor = Color.FromArgb(224, 224, 224)
        CategoryButton.ForeColor = Color.Black

        MonthButton.BackColor = Color.FromArgb(25, 118, 210)
        MonthButton.ForeColor = Color.White
        GenerateCustomGraph()
    End Sub
    ''' <summary>
    ''' Both pickers are set to now. LoadLedger takes .Date, so the range is today only.
    ''' </summary>
    Private Sub TodayLabel_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        FromPicker.Value = Now
        UptoPicker.Value = Now

        LoadLedger()
    End Sub

    ''' <summary>
    ''' Both pickers are set to the value AddDaysTo returns for −1, then a new search runs.
    ''' </summary>
    Private Sub YesterdayLabel_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UptoPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        LoadLedger()
    End Sub

    ''' <summary>
    ''' Passes −7 for the start and uses now for the end, the same range Load and Reset use.
    ''' </summary>
    Private Sub Days7Label_Click(sender As Object, e As EventArgs) Handles Days7Label.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UptoPicker.Value = Now
        LoadLedger()
    End Sub

    ''' <summary>
    ''' Passes −30 for the start and uses now for the end, then searches again.
    ''' </summary>
    Private Sub Days30Label_Click(sender As Object, e As EventArgs) Handles Days30Label.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        LoadLedger()
    End Sub
    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        LoadLedger()
    End Sub
    ''' <summary>
    ''' Puts back the default range from Load and searches again.
    ''' </summary>
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UptoPicker.Value = Now
        LoadLedger()
    End Sub
    ''' <summary>
    ''' When IsEmailSending is True the click is ignored. Otherwise the user confirms, with No as
    ''' the default button, and DoOperation runs with "EXPORT".
    ''' </summary>
    Private Sub PdfIcon_Click(sender As Object, e As EventArgs) Handles PdfIcon.Click
        If IsEmailSending = True Then
            'do nothing
        Else
            ' Button2 makes No the default, so pressing Enter on the prompt does not start the
            ' export.
            Dim ConfirmMessage As DialogResult = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If ConfirmMessage = DialogResult.No Then
            Else
                DoOperation("EXPORT")
            End If
        End If
    End Sub
    Private Sub PrintIcon_Click(sender As Object, e As EventArgs) Handles PrintIcon.Click
        If IsEmailSending = True Then
            'do nothing
        Else
            Dim ConfirmMessage As DialogResult = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If ConfirmMessage = DialogResult.No Then
            Else
                DoOperation("PRINT")
            End If
        End If
    End Sub

    Private Sub EmailIcon_Click(sender As Object, e As EventArgs) Handles EmailIcon.Click
        If IsEmailSending = True Then
            'do nothing
        Else
            Dim ConfirmMessage As DialogResult = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If ConfirmMessage = DialogResult.No Then
            Else
                DoOperation("EMAIL")
            End If
        End If
    End Sub
    'REPORT
    Private Sub DoOperation(Command As String)
        ' The ledger row count is checked; the print table that is rendered is filled from it in
        ' the same search.
        If BusinessBookTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Builds a local report from two datasets and two parameters, writes it to a fresh
            ' temp folder, and passes the command (EXPORT, PRINT or EMAIL) to
            ' InvoicePrinter2.HandleReportAction. The result text chooses the message shown.
            Dim reportingDatasourceBusiness As New Microsoft.Reporting.WinForms.LocalReport
            ' The header data is fetched again on each call, so the printout uses the current
            ' header values.
            HeaderPrintTable = BillingData.GetHeaderPrintData("")

            Cursor = Cursors.WaitCursor
            'Try catch block to trap all root exceptions
            Try
                'adding new datasource
                reportingDatasourceBusiness.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", HeaderPrintTable))
                ' The names "DataSet1" and "DataSet2" must match the dataset names in the embedded
                ' report, or the report cannot bind its data.
                reportingDatasourceBusiness.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", BusinessBookPrintTable))

                ' The layout is read from a resource embedded in the assembly, by its
                ' namespace-qualified name.
                reportingDatasourceBusiness.ReportEmbeddedResource = "ZalvoVia.rptledgerreport.rdlc"

                'report parameters
                Dim RPT_TITLE As New ReportParameter("documentTitle", "Business Ledger Report")
                ' The period uses ReportStartDate and ReportEndDate, because StartDate has already
                ' been moved past the range by the day loop.
                Dim RPT_TIME_PERIOD As New ReportParameter("timePeriod", "From " & Format(ReportStartDate, "dd-MM-yyyy") & " to " & Format(ReportEndDate, "dd-MM-yyyy"))
                Dim Parameters() As ReportParameter = {RPT_TIME_PERIOD, RPT_TITLE}

                'Add all report parameter
                reportingDatasourceBusiness.SetParameters(Parameters)

                Dim PdfPath As String = String.Empty
                ' PDFs go to a fixed subfolder of the user's temp directory.
                PdfPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
                If Not System.IO.Directory.Exists(PdfPath) Then
                    System.IO.Directory.CreateDirectory(PdfPath)
                Else
                    ' An existing folder is deleted with all its contents and created again, so it
                    ' only ever holds the file from this call.
                    System.IO.Directory.Delete(PdfPath, True)
                    System.IO.Directory.CreateDirectory(PdfPath)
                End If
                Dim FromDate As String = Format(ReportStartDate, "dd-MM-yyyy").Replace("-", "_")
                Dim ToDate As String = Format(ReportEndDate, "dd-MM-yyyy").Replace("-", "_")
                Dim PdfName As String = "Business_Ledger_" & FromDate & "_to_" & ToDate & ".pdf"
                ' The name includes the range with underscores, for example
                ' Business_Ledger_01_02_Y_to_08_02_Y.pdf. SaveFilePath is kept in a field after
                ' the call returns.
                SaveFilePath = PdfPath & "\" & PdfName

                'Generating Print/Pdf of UI Tables
                Dim GeneratePrint As String = InvoicePrinter2.HandleReportAction(Command, PdfPath, PdfName, SaveFilePath, reportingDatasourceBusiness, "", "")
                'disposing report
                reportingDatasourceBusiness.Dispose()

                Cursor = Cursors.Default

                ' Only "INVALID" shows an error. "SUCCESS" shows a message only for EXPORT. Any
                ' other result gives no message.
                If GeneratePrint = "INVALID" Then
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf GeneratePrint = "SUCCESS" Then
                    If Command = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Catch ex As Exception
                ' Any exception while building or handing off the report ends up here. The cursor
                ' is reset before the generic error is shown.
                Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    'Exporttoexcel
    Private Sub ExcelIcon_Click(sender As Object, e As EventArgs) Handles ExcelIcon.Click
        ' Excel export writes BusinessBookTable itself, with the Type column included, through an
        ' EPPlus package the user saves with a file dialog.
        If IsEmailSending = True Then
            'do nothing
        Else
            If BusinessBookTable.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Dim ConfirmMessage As DialogResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If ConfirmMessage = DialogResult.No Then
                Else
                    Try
                        Dim p As New ExcelPackage()
                        Dim ws As ExcelWorksheet = p.Workbook.Worksheets.Add("Business Ledger")

                        ' LoadFromDataTable with a header row puts the column names in row 1 and
                        ' the data from row 2. With N ledger rows, the last one is in row N+1.
                        ws.Cells("A1").LoadFromDataTable(BusinessBookTable, True)
                        ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                        ' Row 2 is always the opening balance row, so its text and amount cells
                        ' are bolded.
                        ws.Cells("B2").Style.Font.Bold = True
                        ws.Cells("C2").Style.Font.Bold = True
                        ws.Cells("D2").Style.Font.Bold = True
                        ws.Cells("E2").Style.Font.Bold = True

                        ' Row N+1 is the closing balance row. With 10 ledger rows, row 11 gets
                        ' bold cells in columns B to E.
                        ws.Cells("B" & BusinessBookTable.Rows.Count + 1).Style.Font.Bold = True
                        ws.Cells("C" & BusinessBookTable.Rows.Count + 1).Style.Font.Bold = True
                        ws.Cells("D" & BusinessBookTable.Rows.Count + 1).Style.Font.Bold = True
                        ws.Cells("E" & BusinessBookTable.Rows.Count + 1).Style.Font.Bold = True

                        ws.Column(1).Width = 15
                        ws.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

                        ws.Column(2).Width = 50
                        ws.Column(3).Width = 20
                        ws.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        ws.Column(4).Width = 15
                        ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                        ws.Column(5).Width = 15
                        ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                        ' The "TranDate" header written from the column name is replaced with
                        ' "Date". The other headers keep their column names.
                        ws.Cells("A1").Value = "Date"
                        ' A1:XFD1 covers the whole first row up to the last Excel column, so the
                        ' header styling reaches past the five data columns.
                        With ws.Cells("A1:XFD1")
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                            .Style.Fill.PatternType = ExcelFillStyle.Solid
                            .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                        End With

                        ' The suggested file name uses ReportStartDate and ReportEndDate with
                        ' underscores, like the PDF name. The filter offers xlsx first.
                        Dim SFD As New SaveFileDialog()
                        Dim FromDate As String = Format(ReportStartDate, "dd-MM-yyyy").Replace("-", "_")
                        Dim ToDate As String = Format(ReportEndDate, "dd-MM-yyyy").Replace("-", "_")
                        SFD.FileName = "Business_Ledger_" & FromDate & "_to_" & ToDate
                        SFD.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                        SFD.FilterIndex = 1

                        ' Cancelling the dialog writes nothing. The package built above is then
                        ' not saved.
                        If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' The file is created and closed before WriteAllBytes replaces its
                            ' contents with the package bytes.
                            System.IO.File.Create(SFD.FileName).Close()
                            System.IO.File.WriteAllBytes(SFD.FileName, p.GetAsByteArray())
                            Cursor = Cursors.Default
                            ' Opens the saved workbook with the program the system links to its
                            ' file type.
                            Process.Start(SFD.FileName)
                        End If
                        Cursor = Cursors.Default
                    Catch ex As Exception
                        Cursor = Cursors.Default
                        MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' If the form is closed while a search is running, the close is cancelled, the form is
    ''' disabled and cancellation is requested. CancelEvent makes the completion handler close the
    ''' form after the worker ends.
    ''' </summary>
    Private Sub FormReportWiseExpense_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundSearch.IsBusy = True Then
            ' The flag is set before CancelAsync, so it is already True when RunWorkerCompleted
            ' reads it.
            CancelEvent = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops the form's references to the four shared tables. Any later handler that reads them
    ''' would find Nothing.
    ''' </summary>
    Private Sub frmreportwisebusiness_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        BusinessBookTable = Nothing
        TopTable = Nothing
        MonthTable = Nothing
        BusinessBookPrintTable = Nothing
    End Sub

    ''' <summary>
    ''' Escape closes the form. During a search, that close goes through the FormClosing handler
    ''' above.
    ''' </summary>
    Private Sub FormReportTotalExpense_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the export role, grid copying is turned off, IsEmailSending is set to
    ''' block the Excel, PDF, email and print handlers, and those icons get a tooltip saying the
    ''' feature is not available.
    ''' </summary>
    Private Sub frmreportnewbusinessbook_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                LedgerGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                LedgerGrid.MultiSelect = False
                LedgerGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                ' IsEmailSending is the single gate all four output handlers check first, so
                ' setting it here disables them all.
                IsEmailSending = True
                ToolTip.SetToolTip(ExcelIcon, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(PdfIcon, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(EmailIcon, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(PrintIcon, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub

End Class
