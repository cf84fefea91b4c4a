' Builds a report of money paid out over a date range from supplier payments, staff payments and
' expense entries in a SQL Server Compact database. RunSearch copies the filter controls into form
' fields and starts SearchWorker. DoWork queries the chosen registers into paymentTable, then
' works out per-mode and per-month summaries, cash, bank and other totals, the outflow of the
' previous window and the sales total, and builds printTable. RunWorkerCompleted binds the grid,
' fills the labels and redraws ExpenseChart from the summary tables. Print, PDF, email and Excel
' actions all read printTable, so they reflect the last completed search, and the Shown handler
' can lock them through exportLocked.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports System.IO
Imports OfficeOpenXml.Style
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PaymentOutReportForm

#Region "Global Declarations"

    ''' <summary>
    ''' Every query opens its own SqlCeConnection from this string inside a Using block, so the UI
    ''' thread and the worker never share an open connection.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    Dim conn As New SqlCeConnection(connectionString)
    ''' <summary>
    ''' The currency symbol comes from the en-IN culture, and every amount label and chart label
    ''' puts it before a figure formatted with that same culture's N2 grouping.
    ''' </summary>
    Dim currencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol

    ''' <summary>
    ''' Search bounds, taken from the Date part of the pickers (time stripped) in RunSearch. The
    ''' worker, the report period parameter and the export file names all read them.
    ''' </summary>
    Dim fromDate As DateTime
    Dim toDate As DateTime

    ''' <summary>
    ''' Scratch table that each register query replaces with a fresh DataTable before its rows are
    ''' copied into paymentTable.
    ''' </summary>
    Dim searchResult As New DataTable
    ''' <summary>
    ''' Combined result of one search, one row per payment. Its columns are fixed by
    ''' CreatePaymentTable and filled by position, and it is bound straight to ResultsGrid.
    ''' </summary>
    Dim paymentTable As New DataTable

    ''' <summary>
    ''' Per pay-mode totals and per-month totals, rebuilt by the worker on each search and drawn by
    ''' LoadChart according to chartMode.
    ''' </summary>
    Dim modeSummaryTable As New DataTable
    Dim monthSummaryTable As New DataTable
    ''' <summary>
    ''' Text copy of paymentTable with a serial number and a formatted date. It feeds both the
    ''' report's second data set and the Excel sheet, so it must be filled before either can run.
    ''' </summary>
    Dim printTable As New DataTable

    ''' <summary>
    ''' When True, RunWorkerCompleted closes the form instead of showing results, and then resets
    ''' the flag.
    ''' </summary>
    Dim closePending As Boolean = False

    ''' <summary>
    ''' Filter values copied from the controls by RunSearch, so the worker thread reads only these
    ''' fields and never touches a control.
    ''' </summary>
    Dim paymentType As String = String.Empty
    Dim narration As String = String.Empty

    Dim keyword As String = String.Empty
    Dim payMode As String = String.Empty

    ''' <summary>
    ''' Totals set by the worker, where Nothing on a Decimal means zero. othersPaid is always
    ''' totalPaid minus cashPaid minus bankPaid, so the three parts add back to the total.
    ''' </summary>
    Dim totalPaid As Decimal = Nothing
    Dim cashPaid As Decimal = Nothing
    Dim bankPaid As Decimal = Nothing
    Dim othersPaid As Decimal = Nothing
    ''' <summary>
    ''' saleSharePercent is the paid-out total as a share of sales in the same range.
    ''' outflowChangePercent compares totalPaid with previousPeriodAmount, which is the outflow of
    ''' an equally long window ending the day before fromDate.
    ''' </summary>
    Dim saleSharePercent As Decimal = Nothing
    Dim outflowChangePercent As Decimal = Nothing
    Dim previousPeriodAmount As Decimal = Nothing

    Dim tempText As String = String.Empty
    ''' <summary>
    ''' "1" draws the pay-mode chart; any other value draws the month chart.
    ''' </summary>
    Dim chartMode As String = "1"

    ''' <summary>
    ''' Set by the Shown handler. When True, the print, PDF, email and Excel handlers return at once
    ''' without any message.
    ''' </summary>
    Dim exportLocked As Boolean = False

    ''' <summary>
    ''' Company header rows for the report's first data set, and the PDF path rebuilt on each print,
    ''' export or email.
    ''' </summary>
    Dim headerTable As New DataTable
    Dim pdfFilePath As String = String.Empty

#End Region
#Region "Load"
    ''' <summary>
    ''' Order matters here. The permission check returns before anything loads, the pickers and
    ''' combo boxes get values before RunSearch reads them, and all four tables get their columns
    ''' before the worker adds rows to them by position.
    ''' </summary>
    Private Sub PaymentOutReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The form takes the icon of the running executable.
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        '//Checking User Permissions
        If UserRights.IsAllowed("payment_paid_report", "View") = False Then
            ' Calling Close inside Load does not stop this handler, so the Exit Sub is what keeps
            ' the search from starting for a user without view rights.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        'set gui
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        ' The fields are set here too, though RunSearch reads the pickers again before each
        ' search.
        fromDate = FromDatePicker.Value.Date
        toDate = ToDatePicker.Value.Date

        PaymentTypeComboBox.SelectedIndex = 0

        ' The no-records image shows until the first search completes, and the grid stays hidden
        ' until it has rows.
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False

        'set combo box
        LoadPayModes()
        'set as datatables
        CreateModeSummaryTable()
        CreateMonthSummaryTable()
        CreatePrintTable()
        CreatePaymentTable()
        'load
        RunSearch()

    End Sub

    ''' <summary>
    ''' Type holds the pay-mode text exactly as stored, which may be empty; Amount is the rounded
    ''' sum for that mode.
    ''' </summary>
    Private Sub CreateModeSummaryTable()
        modeSummaryTable.Columns.Add("Type", GetType(String))
        modeSummaryTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' MonthCount 1 to 12 keeps calendar order for sorting, while Type holds the short month name
    ''' that LoadChart uses as the label.
    ''' </summary>
    Private Sub CreateMonthSummaryTable()
        monthSummaryTable.Columns.Add("MonthCount", GetType(Integer))
        monthSummaryTable.Columns.Add("Type", GetType(String))
        monthSummaryTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Col1 receives the serial number and Col5 the amount. The other columns are text, so the date
    ''' reaches the report and the sheet already formatted.
    ''' </summary>
    Private Sub CreatePrintTable()
        printTable.Columns.Add("Col1", GetType(String))
        printTable.Columns.Add("Col2", GetType(String))
        printTable.Columns.Add("Col3", GetType(String))
        printTable.Columns.Add("Col4", GetType(String))
        printTable.Columns.Add("Col5", GetType(Decimal))
        printTable.Columns.Add("Col6", GetType(String))
        printTable.Columns.Add("Col7", GetType(String))
        printTable.Columns.Add("Col8", GetType(String))
    End Sub
    ''' <summary>
    ''' The column order carries meaning. The worker adds rows positionally, and RunWorkerCompleted
    ''' formats grid column 4 (Amount) and hides column 1 (Date). TranDate keeps the query's
    ''' mm/dd/yyyy text, which the month summary matches with LIKE, while Date keeps the typed value
    ''' used for printing.
    ''' </summary>
    Private Sub CreatePaymentTable()
        paymentTable.Columns.Add("TranDate", GetType(String))
        paymentTable.Columns.Add("Date", GetType(Date))
        paymentTable.Columns.Add("Type", GetType(String))
        paymentTable.Columns.Add("Name", GetType(String))
        paymentTable.Columns.Add("Amount", GetType(Decimal))
        paymentTable.Columns.Add("PayMode", GetType(String))
        paymentTable.Columns.Add("PayRef", GetType(String))
        paymentTable.Columns.Add("Remarks", GetType(String))

    End Sub
#End Region

#Region "Functions & Methods"


    ''' <summary>
    ''' Fills the pay-mode filter from the first column of the "bank" lookup table. RunSearch treats
    ''' the first item as "no filter". The lookup must return at least one row, since setting
    ''' SelectedIndex to 0 on an empty combo box raises an exception.
    ''' </summary>
    Private Sub LoadPayModes()
        Dim table As DataTable = BillingData.LoadLookupTable("bank")
        For i = 0 To table.Rows.Count - 1
            PaymentModeComboBox.Items.Add(table.Rows(i).Item(0).ToString)
        Next
        PaymentModeComboBox.SelectedIndex = 0
    End Sub

#End Region

#Region "Background Worker"

    ''' <summary>
    ''' Entry point for every search, called by Load and by all the search and date buttons. If the
    ''' worker is still running, it only shows a warning, and the request is dropped rather than
    ''' queued.
    ''' </summary>
    Public Sub RunSearch()
        If Me.SearchWorker.IsBusy <> True Then
            ' The labels are blanked and the grid unbound first. The worker clears and refills
            ' paymentTable on another thread, so the grid must not stay bound to it while that
            ' happens.
            TotalLabel.Text = "---"
            PaidCashLabel.Text = ""
            PaidBankLabel.Text = ""
            PaidOthersLabel.Text = ""
            QuickInfoLabel1.Text = ""
            QuickInfoLabel2.Text = ""
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            ResultsGrid.DataSource = Nothing

            ' Snapshot of the filter controls. DoWork reads only these fields, so editing the
            ' controls during a search does not affect it.
            paymentType = CStr(PaymentTypeComboBox.SelectedItem)
            narration = Trim(NarrationTextBox.Text)
            keyword = Trim(KeywordTextBox.Text)

            ' Index 0 of the pay-mode list stands for no filter, which leaves payMode empty and
            ' skips the pay-mode condition.
            If PaymentModeComboBox.SelectedIndex > 0 Then
                payMode = CStr(PaymentModeComboBox.SelectedItem)
            Else
                payMode = String.Empty
            End If

            ' "Card Payment" is shortened to "Card" because the value is used inside LIKE '%...%',
            ' so it matches any stored mode containing "Card".
            If payMode = "Card Payment" Then
                payMode = "Card"
            End If


            fromDate = FromDatePicker.Value.Date
            toDate = ToDatePicker.Value.Date

            ' The group box caption shows the searched range in dd-MMM-yyyy form.
            DataGroupBox.Text = "Payment out from " & Format(fromDate, "dd-MMM-yyyy") & " to " & Format(toDate, "dd-MMM-yyyy")

            ' Work continues in SearchWorker_DoWork on a pool thread, and RunWorkerCompleted runs
            ' back on the UI thread.
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Builds paymentTable from one or all registers, then works out every summary that the
    ''' completed handler shows. Any exception is rethrown, so it reaches RunWorkerCompleted as
    ''' e.Error instead of being lost on this thread.
    ''' </summary>
    Private Sub SearchWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles SearchWorker.DoWork

        ' Results and totals of the previous search are discarded before any query runs.
        paymentTable.Rows.Clear()
        paymentTable.AcceptChanges()
        totalPaid = Nothing
        cashPaid = Nothing
        bankPaid = Nothing
        othersPaid = Nothing

        Dim query As String = String.Empty
        Dim filter As String = String.Empty
        Dim orderBy As String = String.Empty

        Try


            ' The type text picks the registers. "Any" runs the supplier, staff and expense
            ' queries in that order and appends their rows. Text that matches none of the four
            ' cases queries nothing and leaves paymentTable empty.
            Select Case paymentType

                Case "Any"

                    '-SUPPLIER PAYMENT------------------
                    query = "Select CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.TranDate as TranDate1, S.CompanyName, P.Amount, P.PaymentMode, P.PaymentRef, P.Remarks from PaymentRegister P, SupplierRegister S WHERE P.AccountType = 'SUPPLIER' and P.AccountId = S.Id and P.Deleted = 0 and P.TranDate > @FromDate and P.TranDate < @ToDate and P.PReturnId IS NULL"

                    ' Each optional condition is added with "and" only when its field is
                    ' non-empty. For example, a narration plus a pay mode gives "P.Remarks like
                    ' @Remarks and P.PaymentMode like @PayMode".
                    If narration <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "P.Remarks like @Remarks"
                        Else
                            filter = filter & " and P.Remarks like @Remarks"
                        End If
                    End If


                    If payMode <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "P.PaymentMode like @PayMode"
                        Else
                            filter = filter & " and P.PaymentMode like @PayMode"
                        End If
                    End If

                    ' The keyword is one parenthesised OR group, so it can match the name, the
                    ' reference or the remarks while still being ANDed with the other conditions.
                    If keyword <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "(S.CompanyName like @Keyword OR P.PaymentRef like @Keyword OR P.Remarks like @Keyword)"
                        Else
                            filter = filter & " and (S.CompanyName like @Keyword OR P.PaymentRef like @Keyword OR P.Remarks like @Keyword)"
                        End If
                    End If

                    ' Rows are sorted on the raw TranDate1 value, because the mm/dd/yyyy text
                    ' would order rows by month before year.
                    orderBy = " Order By TranDate1 ASC, P.Id ASC"

                    ' With no filter, the base query and ORDER BY are joined directly; otherwise "
                    ' and " links the filter to the base WHERE conditions.
                    If filter = String.Empty Then
                        query = query & filter & orderBy
                    Else
                        query = query & " and " & filter & orderBy
                    End If


                    ' The adapter's Fill opens and closes the connection itself, so no Open call
                    ' appears here, unlike the reader queries further down.
                    Using con As New SqlCeConnection(connectionString)
                        Using cmd As New SqlCeCommand(query, con)
                            With cmd
                                ' Values are bound as parameters rather than spliced into the SQL
                                ' text. Each is wrapped in %, so LIKE finds the text anywhere in
                                ' the column.
                                .Parameters.AddWithValue("Keyword", "%" & keyword & "%")
                                .Parameters.AddWithValue("Remarks", "%" & narration & "%")
                                .Parameters.AddWithValue("PayMode", "%" & payMode & "%")
                                ' This supplier query compares strictly against the day before
                                ' fromDate and the day after toDate. For a search from the 10th to
                                ' the 12th, it keeps rows with TranDate after the 9th at midnight
                                ' and before the 13th at midnight.
                                .Parameters.AddWithValue("FromDate", fromDate.AddDays(-1))
                                .Parameters.AddWithValue("ToDate", toDate.AddDays(+1))
                            End With
                            Using adapter As New SqlCeDataAdapter(cmd)
                                searchResult = New DataTable
                                adapter.Fill(searchResult)
                            End Using
                        End Using
                    End Using

                    ' Rows are copied into paymentTable with a fixed source label in Type. Val
                    ' turns the stored amount into a number.
                    For Each row As DataRow In searchResult.Rows
                        paymentTable.Rows.Add(row("TranDate").ToString, row("TranDate1"), "Supplier", row("CompanyName").ToString, Val(row("Amount")), row("PaymentMode").ToString, row("PaymentRef").ToString, row("Remarks").ToString)
                    Next
                    '-SUPPLIER PAYMENT ENDS------------------

                    '-STAFF SALARY PAYMENT---------------------
                    query = String.Empty
                    ' The query parts are reset so the supplier filter text does not carry into
                    ' the staff query.
                    filter = String.Empty
                    orderBy = String.Empty

                    query = "Select CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.TranDate as TranDate1, E.EmpName, P.Amount, P.PaymentMode, P.PaymentRef, P.Remarks  from PaymentRegister P, EmployeeRegister E WHERE P.AccountType = 'EMPLOYEE' and P.AccountId = E.EmpId and P.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate <= @ToDate "

                    ' Same filter pattern as the supplier block; here the keyword also searches
                    ' the employee name.
                    If narration <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "P.Remarks like @Remarks"
                        Else
                            filter = filter & " and P.Remarks like @Remarks"
                        End If
                    End If

                    If payMode <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "P.PaymentMode like @PayMode"
                        Else
                            filter = filter & " and P.PaymentMode like @PayMode"
                        End If
                    End If

                    If keyword <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "(E.EmpName like @Keyword OR P.PaymentRef like @Keyword OR P.Remarks like @Keyword)"
                        Else
                            filter = filter & " and (E.EmpName like @Keyword OR P.PaymentRef like @Keyword OR P.Remarks like @Keyword)"
                        End If
                    End If

                    orderBy = " Order By TranDate1 ASC, P.Id ASC"

                    If filter = String.Empty Then
                        query = query & filter & orderBy
                    Else
                        query = query & " and " & filter & orderBy
                    End If


                    Using con As New SqlCeConnection(connectionString)
                        Using cmd As New SqlCeCommand(query, con)
                            With cmd
                                .Parameters.AddWithValue("Keyword", "%" & keyword & "%")
                                .Parameters.AddWithValue("Remarks", "%" & narration & "%")
                                .Parameters.AddWithValue("PayMode", "%" & payMode & "%")
                                ' The staff and expense queries compare inclusively against the
                                ' picker dates themselves.
                                .Parameters.AddWithValue("FromDate", fromDate)
                                .Parameters.AddWithValue("ToDate", toDate)
                            End With
                            Using adapter As New SqlCeDataAdapter(cmd)
                                searchResult = New DataTable
                                adapter.Fill(searchResult)
                            End Using
                        End Using
                    End Using

                    For Each row As DataRow In searchResult.Rows
                        ' Staff rows use the employee name as Name and PaymentRef as the
                        ' reference.
                        paymentTable.Rows.Add(row("TranDate").ToString, row("TranDate1"), "Staff", row("EmpName").ToString, Val(row("Amount")), row("PaymentMode").ToString, row("PaymentRef").ToString, row("Remarks").ToString)
                    Next
                    '-STAFF SALARY PAYMENT ENDS---------------------

                    '-EXPENSE PAYMENT-------------------------------
                    query = String.Empty
                    ' Reset before the expense query for the same reason as above.
                    filter = String.Empty
                    orderBy = String.Empty

                    ' Expense rows join the expense category on E.Type. Later the category name
                    ' becomes Name and ChequeNo becomes the reference; PaidTo and PaidBy are
                    ' selected but not copied.
                    query = "Select CONVERT(NVARCHAR(10), E.TranDate, 101) AS TranDate, EM.ExpenseName, E.PaidTo, E.Amount, E.PayMode, E.PaidBy, E.ChequeNo, E.Remarks, E.TranDate AS TranDate1 from ExpenseRegister E, ExpenseMaster EM where EM.Id = E.Type and E.Deleted = 0 and E.TranDate >= @FromDate and E.TranDate <= @ToDate "

                    If narration <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "E.Remarks like @Remarks"
                        Else
                            filter = filter & " and E.Remarks like @Remarks"
                        End If
                    End If

                    If payMode <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "E.PayMode like @PayMode"
                        Else
                            filter = filter & " and E.PayMode like @PayMode"
                        End If
                    End If

                    If keyword <> String.Empty Then
                        If filter = String.Empty Then
                            ' The expense keyword searches the category name, cheque number and
                            ' remarks.
                            filter = "(EM.ExpenseName like @Keyword OR E.ChequeNo like @Keyword OR E.Remarks like @Keyword)"
                        Else
                            filter = filter & " and (EM.ExpenseName like @Keyword OR E.ChequeNo like @Keyword OR E.Remarks like @Keyword)"
                        End If
                    End If

                    orderBy = " Order By TranDate1 ASC, E.Id ASC"

                    If filter = String.Empty Then
                        query = query & filter & orderBy
                    Else
                        query = query & " and " & filter & orderBy
                    End If


                    Using con As New SqlCeConnection(connectionString)
                        Using cmd As New SqlCeCommand(query, con)
                            With cmd
                                .Parameters.AddWithValue("Keyword", "%" & keyword & "%")
                                .Parameters.AddWithValue("Remarks", "%" & narration & "%")
                                .Parameters.AddWithValue("PayMode", "%" & payMode & "%")
                                .Parameters.AddWithValue("FromDate", fromDate)
                                .Parameters.AddWithValue("ToDate", toDate)
                            End With
                            Using adapter As New SqlCeDataAdapter(cmd)
                                searchResult = New DataTable
                                adapter.Fill(searchResult)
                            End Using
                        End Using
                    End Using

                    For Each row As DataRow In searchResult.Rows
                        ' The expense register's PayMode column fills the same PayMode slot that
                        ' the payment registers fill from PaymentMode.
                        paymentTable.Rows.Add(row("TranDate").ToString, row("TranDate1"), "Expense", row("ExpenseName").ToString, Val(row("Amount")), row("PayMode").ToString, row("ChequeNo").ToString, row("Remarks").ToString)
                    Next
                    '- EXPENSE PAYMENT ENDS----------------------------

                Case "Expense"

                    '- EXPENSE PAYMENT-------------------------------
                    query = "Select CONVERT(NVARCHAR(10), E.TranDate, 101) AS TranDate, EM.ExpenseName, E.PaidTo, E.Amount, E.PayMode, E.PaidBy, E.ChequeNo, E.Remarks, E.TranDate AS TranDate1 from ExpenseRegister E, ExpenseMaster EM where EM.Id = E.Type and E.Deleted = 0 and E.TranDate >= @FromDate and E.TranDate <= @ToDate "

                    ' The single-register branches repeat the matching "Any" block. Their filter
                    ' starts empty because it was declared empty at the top of DoWork.
                    If narration <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "E.Remarks like @Remarks"
                        Else
                            filter = filter & " and E.Remarks like @Remarks"
                        End If
                    End If

                    If payMode <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "E.PayMode like @PayMode"
                        Else
                            filter = filter & " and E.PayMode like @PayMode"
                        End If
                    End If

                    If keyword <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "(EM.ExpenseName like @Keyword OR E.ChequeNo like @Keyword OR E.Remarks like @Keyword)"
                        Else
                            filter = filter & " and (EM.ExpenseName like @Keyword OR E.ChequeNo like @Keyword OR E.Remarks like @Keyword)"
                        End If
                    End If

                    orderBy = " Order By TranDate1 ASC, E.Id ASC"

                    If filter = String.Empty Then
                        query = query & filter & orderBy
                    Else
                        query = query & " and " & filter & orderBy
                    End If


                    Using con As New SqlCeConnection(connectionString)
                        Using cmd As New SqlCeCommand(query, con)
                            With cmd
                                .Parameters.AddWithValue("Keyword", "%" & keyword & "%")
                                .Parameters.AddWithValue("Remarks", "%" & narration & "%")
                                .Parameters.AddWithValue("PayMode", "%" & payMode & "%")
                                .Parameters.AddWithValue("FromDate", fromDate)
                                .Parameters.AddWithValue("ToDate", toDate)
                            End With
                            Using adapter As New SqlCeDataAdapter(cmd)
                                searchResult = New DataTable
                                adapter.Fill(searchResult)
                            End Using
                        End Using
                    End Using

                    For Each row As DataRow In searchResult.Rows
                        paymentTable.Rows.Add(row("TranDate").ToString, row("TranDate1"), "Expense", row("ExpenseName").ToString, Val(row("Amount")), row("PayMode").ToString, row("ChequeNo").ToString, row("Remarks").ToString)
                    Next
                    '- EXPENSE PAYMENT ENDS----------------------------

                Case "Staff"

                    '-STAFF SALARY PAYMENT---------------------
                    query = "Select CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.TranDate as TranDate1, E.EmpName, P.Amount, P.PaymentMode, P.PaymentRef, P.Remarks  from PaymentRegister P, EmployeeRegister E WHERE P.AccountType = 'EMPLOYEE' and P.AccountId = E.EmpId and P.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate <= @ToDate "

                    If narration <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "P.Remarks like @Remarks"
                        Else
                            filter = filter & " and P.Remarks like @Remarks"
                        End If
                    End If

                    If payMode <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "P.PaymentMode like @PayMode"
                        Else
                            filter = filter & " and P.PaymentMode like @PayMode"
                        End If
                    End If

                    If keyword <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "(E.EmpName like @Keyword OR P.PaymentRef like @Keyword OR P.Remarks like @Keyword)"
                        Else
                            filter = filter & " and (E.EmpName like @Keyword OR P.PaymentRef like @Keyword OR P.Remarks like @Keyword)"
                        End If
                    End If

                    orderBy = " Order By TranDate1 ASC, P.Id ASC"

                    If filter = String.Empty Then
                        query = query & filter & orderBy
                    Else
                        query = query & " and " & filter & orderBy
                    End If


                    Using con As New SqlCeConnection(connectionString)
                        Using cmd As New SqlCeCommand(query, con)
                            With cmd
                                .Parameters.AddWithValue("Keyword", "%" & keyword & "%")
                                .Parameters.AddWithValue("Remarks", "%" & narration & "%")
                                .Parameters.AddWithValue("PayMode", "%" & payMode & "%")
                                .Parameters.AddWithValue("FromDate", fromDate)
                                .Parameters.AddWithValue("ToDate", toDate)
                            End With
                            Using adapter As New SqlCeDataAdapter(cmd)
                                searchResult = New DataTable
                                adapter.Fill(searchResult)
                            End Using
                        End Using
                    End Using

                    For Each row As DataRow In searchResult.Rows
                        paymentTable.Rows.Add(row("TranDate").ToString, row("TranDate1"), "Staff", row("EmpName").ToString, Val(row("Amount")), row("PaymentMode").ToString, row("PaymentRef").ToString, row("Remarks").ToString)
                    Next
                    '-STAFF SALARY PAYMENT ENDS---------------------
                    query = String.Empty
                    filter = String.Empty
                    orderBy = String.Empty

                Case "Supplier"
                    '-SUPPLIER PAYMENT------------------
                    query = "Select CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.TranDate as TranDate1, S.CompanyName, P.Amount, P.PaymentMode, P.PaymentRef, P.Remarks from PaymentRegister P, SupplierRegister S WHERE P.AccountType = 'SUPPLIER' and P.AccountId = S.Id and P.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate <= @ToDate and P.PReturnId IS NULL"

                    If narration <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "P.Remarks like @Remarks"
                        Else
                            filter = filter & " and P.Remarks like @Remarks"
                        End If
                    End If


                    If payMode <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "P.PaymentMode like @PayMode"
                        Else
                            filter = filter & " and P.PaymentMode like @PayMode"
                        End If
                    End If

                    If keyword <> String.Empty Then
                        If filter = String.Empty Then
                            filter = "(S.CompanyName like @Keyword OR P.PaymentRef like @Keyword OR P.Remarks like @Keyword)"
                        Else
                            filter = filter & " and (S.CompanyName like @Keyword OR P.PaymentRef like @Keyword OR P.Remarks like @Keyword)"
                        End If
                    End If

                    orderBy = " Order By TranDate1 ASC, P.Id ASC"

                    If filter = String.Empty Then
                        query = query & filter & orderBy
                    Else
                        query = query & " and " & filter & orderBy
                    End If


                    Using con As New SqlCeConnection(connectionString)
                        Using cmd As New SqlCeCommand(query, con)
                            With cmd
                                .Parameters.AddWithValue("Keyword", "%" & keyword & "%")
                                .Parameters.AddWithValue("Remarks", "%" & narration & "%")
                                .Parameters.AddWithValue("PayMode", "%" & payMode & "%")
                                .Parameters.AddWithValue("FromDate", fromDate)
                                .Parameters.AddWithValue("ToDate", toDate)
                            End With
                            Using adapter As New SqlCeDataAdapter(cmd)
                                searchResult = New DataTable
                                adapter.Fill(searchResult)
                            End Using
                        End Using
                    End Using

                    For Each row As DataRow In searchResult.Rows
                        paymentTable.Rows.Add(row("TranDate").ToString, row("TranDate1"), "Supplier", row("CompanyName").ToString, Val(row("Amount")), row("PaymentMode").ToString, row("PaymentRef").ToString, row("Remarks").ToString)
                    Next

                    query = String.Empty
                    filter = String.Empty
                    orderBy = String.Empty

            End Select

            ' For each row whose mode is not yet summarised, Compute sums all rows of that mode,
            ' so each distinct mode gets exactly one row. For a new mode, Select returns an empty
            ' array, FirstOrDefault gives Nothing, and IndexOf(Nothing) is -1. Single quotes are
            ' doubled so a mode containing an apostrophe does not break the filter expression.
            modeSummaryTable.Clear()
            Dim modeAmount As Decimal = Nothing
            For Each row As DataRow In paymentTable.Rows
                If modeSummaryTable.Rows.IndexOf(modeSummaryTable.Select(String.Format("Type = '{0}'", row("PayMode").ToString().Replace("'", "''"))).FirstOrDefault()) < 0 Then
                    ' IIf evaluates both arguments, so Compute runs twice. The DBNull check turns
                    ' a sum over no matching rows into "0".
                    Dim sumValue = IIf(IsDBNull(paymentTable.Compute("SUM(Amount)", "PayMode = '" & row("PayMode").ToString().Replace("'", "''") & "'")) = True, "0", paymentTable.Compute("SUM(Amount)", "PayMode = '" & row("PayMode").ToString().Replace("'", "''") & "'"))
                    modeAmount = Val(sumValue)
                    ' For example, rows of Cash 100, Cash 50.5 and Cheque 200 give two summary
                    ' rows: Cash 150.50 and Cheque 200.00.
                    modeSummaryTable.Rows.Add(row("PayMode"), Math.Round(modeAmount, 2))
                End If
            Next

            ' The month summary always gets twelve rows, January to December, even for months with
            ' no payments. It matches the month prefix of the mm/dd/yyyy TranDate text, so
            ' payments from the same month of different years add into one row.
            Dim monthAmount As Decimal = Nothing
            Dim monthNo As Integer = 1
            Dim monthName As String = String.Empty
            monthSummaryTable.Clear()
            Do Until monthNo > 12
                If monthNo < 10 Then
                    Dim sumValue = IIf(IsDBNull(paymentTable.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & CStr(monthNo) & "/*'")) = True, "0", paymentTable.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & CStr(monthNo) & "/*'"))
                    monthAmount = Val(sumValue)
                Else
                    Dim sumValue = IIf(IsDBNull(paymentTable.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & CStr(monthNo) & "/*'")) = True, "0", paymentTable.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & CStr(monthNo) & "/*'"))
                    monthAmount = Val(sumValue)
                End If
                Select Case monthNo
                    Case 1
                        monthName = "Jan"
                    Case 2
                        monthName = "Feb"
                    Case 3
                        monthName = "Mar"
                    Case 4
                        monthName = "Apr"
                    Case 5
                        monthName = "May"
                    Case 6
                        monthName = "Jun"
                    Case 7
                        monthName = "Jul"
                    Case 8
                        monthName = "Aug"
                    Case 9
                        monthName = "Sep"
                    Case 10
                        monthName = "Oct"
                    Case 11
                        monthName = "Nov"
                    Case 12
                        monthName = "Dec"
                End Select

                ' Amounts are rounded to two places before they reach the chart.
                monthSummaryTable.Rows.Add(monthNo, monthName, Math.Round(monthAmount, 2))
                monthNo = monthNo + 1
            Loop


            'SUMMARIES-----------------
            '-total-----------
            Dim summary = IIf(IsDBNull(paymentTable.Compute("SUM(Amount)", "")) = True, "0", paymentTable.Compute("SUM(Amount)", ""))
            ' An empty filter sums every row. An empty table gives DBNull, which is mapped to 0.
            totalPaid = Val(summary)

            '-cash out-----------
            summary = IIf(IsDBNull(paymentTable.Compute("SUM(Amount)", "PayMode = 'Cash'")) = True, "0", paymentTable.Compute("SUM(Amount)", "PayMode = 'Cash'"))
            ' Cash counts only rows whose mode text is exactly "Cash".
            cashPaid = Val(summary)

            '-bank out-----------
            summary = IIf(IsDBNull(paymentTable.Compute("SUM(Amount)", "Not PayMode = 'Cash' AND Not PayMode = 'Cheque' AND Not PayMode = 'Demand Draft' AND Not PayMode = 'Mobile Wallet' AND Not PayMode = 'Voucher'")) = True, "0", paymentTable.Compute("SUM(Amount)", "Not PayMode = 'Cash' AND Not PayMode = 'Cheque' AND Not PayMode = 'Demand Draft' AND Not PayMode = 'Mobile Wallet' AND Not PayMode = 'Voucher'"))
            ' Bank is every mode that is not Cash, Cheque, Demand Draft, Mobile Wallet or Voucher,
            ' so any other mode text, even an empty one, counts as bank. Others is the remainder
            ' from those four named modes. For example, a total of 1000 with 300 in cash and 500
            ' through bank leaves 200 for others.
            bankPaid = Val(summary)

            '-others out-----------
            othersPaid = totalPaid - cashPaid - bankPaid

            ' A search covers dayCount + 1 days. A single-day search gives 0 and skips the
            ' comparison, which leaves previousPeriodAmount at zero.
            Dim dayCount As Integer = DateDiff(DateInterval.Day, fromDate, toDate)

            'Code for outflow increase / decrease----
            previousPeriodAmount = Nothing

            If dayCount <= 0 Then
                outflowChangePercent = Nothing
            Else

                Dim previousQueries As New List(Of String)
                ' Only the payment type decides which registers are summed for the earlier window.
                ' Narration, keyword and pay-mode filters are not applied, and no join to the name
                ' tables is made.
                If paymentType = "Any" OrElse paymentType = "Supplier" Then
                    previousQueries.Add("SELECT SUM(Amount) AS Expr1 from PaymentRegister WHERE AccountType = 'SUPPLIER' and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and PReturnId IS NULL")
                End If
                If paymentType = "Any" OrElse paymentType = "Staff" Then
                    previousQueries.Add("SELECT SUM(Amount) AS Expr1 from PaymentRegister WHERE AccountType = 'EMPLOYEE' and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate")
                End If
                If paymentType = "Any" OrElse paymentType = "Expense" Then
                    previousQueries.Add("SELECT SUM(Amount) AS Expr1 from ExpenseRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate")
                End If

                ' Each chosen register adds its own sum into previousPeriodAmount, so "Any"
                ' compares against supplier, staff and expense outflow together.
                For Each previousQuery As String In previousQueries
                Using con As SqlCeConnection = New SqlCeConnection(connectionString)
                    Using cmd As SqlCeCommand = New SqlCeCommand(previousQuery, con)
                        ' The previous window has the same length and ends the day before fromDate.
                        ' For example, from the 1st to the 8th gives dayCount 7, so this query
                        ' covers the 8 days up to the last day of the month before.
                        cmd.Parameters.AddWithValue("FromDate", fromDate.AddDays(-dayCount - 1))
                        cmd.Parameters.AddWithValue("ToDate", fromDate.AddDays(-1))
                        ' A data reader needs an open connection, unlike the adapter Fill used
                        ' above.
                        con.Open()
                        Using reader As SqlCeDataReader = cmd.ExecuteReader
                            If reader.Read Then
                                ' SUM gives DBNull when no row matches, and that register then
                                ' adds nothing.
                                If Not reader("Expr1") Is DBNull.Value Then
                                    previousPeriodAmount = previousPeriodAmount + Val(reader("Expr1"))
                                End If
                            Else
                                previousPeriodAmount = Nothing
                                reader.Close()
                            End If
                        End Using
                    End Using
                End Using
                Next
            End If


            'Total sale
            Dim saleQuery As String = String.Empty
            Dim totalSale As Decimal = Nothing
            saleSharePercent = Nothing

            ' This is the sales total over the same range with no filters, used only for the
            ' share-of-sale figure.
            saleQuery = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"

            Using con As SqlCeConnection = New SqlCeConnection(connectionString)
                Using cmd As SqlCeCommand = New SqlCeCommand(saleQuery, con)
                    cmd.Parameters.AddWithValue("FromDate", fromDate)
                    cmd.Parameters.AddWithValue("ToDate", toDate)
                    con.Open()
                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            If Not reader("Expr1") Is DBNull.Value Then
                                totalSale = Val(reader("Expr1"))
                            End If
                        Else
                            totalSale = Nothing
                            reader.Close()
                        End If
                    End Using
                End Using
            End Using

            ' For example, 25,000 paid against 100,000 of sales gives 25.00. With no sales the
            ' share stays zero instead of dividing by zero.
            If totalSale > 0 Then
                saleSharePercent = Math.Round((totalPaid / totalSale) * 100, 2)
            Else
                saleSharePercent = Nothing
            End If

        Catch ex As Exception
            ' printTable is emptied on failure, so print and export report no data. Throw keeps
            ' the original exception for e.Error.
            printTable.Clear()
            Throw
        End Try


        ' printTable is rebuilt only after every query has succeeded. Serial numbers follow
        ' paymentTable's row order, which in "Any" mode is grouped by source rather than sorted by
        ' date across sources.
        printTable.Clear()
        Dim serialNo As Integer = 1
        Dim tranDate As String = String.Empty
        Dim payType As String = String.Empty
        Dim payName As String = String.Empty
        Dim amount As String = String.Empty
        Dim payModeText As String = String.Empty
        Dim payRef As String = String.Empty
        Dim remarks As String = String.Empty


        For Each row As DataRow In paymentTable.Rows
            ' The date comes from the typed Date column formatted as dd-MM-yyyy, not from the
            ' mm/dd/yyyy text column.
            tranDate = Format(row("Date"), "dd-MM-yyyy")
            payType = row("Type").ToString
            payName = row("Name").ToString
            amount = row("Amount").ToString
            payModeText = row("PayMode").ToString
            payRef = row("PayRef").ToString
            remarks = row("Remarks").ToString

            ' The amount goes through Val and "0.00" text before it is stored in the Decimal
            ' column Col5.
            printTable.Rows.Add(serialNo, tranDate, payType, payName, Format(Val(amount), "0.00"), payModeText, payRef, remarks)
            serialNo = serialNo + 1

        Next

    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        ' A pending close takes priority over showing any result.
        If closePending = True Then
            Me.Close()
            closePending = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' On error the grid stays unbound and the labels keep the blanks that RunSearch set, so no
        ' figures from the failed run appear.
        If e.Error IsNot Nothing Then
            NoRecordsImage.Visible = True
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If paymentTable.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If

        ' The Amount column (index 4) is displayed with en-IN digit grouping.
        ResultsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ResultsGrid.RowTemplate.Height = 35
        ' The grid is rebound only now. paymentTable does not change again until the next search,
        ' which unbinds it first.
        ResultsGrid.DataSource = paymentTable
        ResultsGrid.ClearSelection()
        ResultsGrid.PerformLayout()
        ' The typed Date column is hidden because the TranDate text column already shows the date.
        ResultsGrid.Columns(1).Visible = False

        TotalLabel.Text = currencySymbol & " " & totalPaid.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        PaidCashLabel.Text = "Paid by cash : " & currencySymbol & " " & cashPaid.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        PaidBankLabel.Text = "Paid through bank : " & currencySymbol & " " & bankPaid.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        PaidOthersLabel.Text = "Paid through others : " & currencySymbol & " " & othersPaid.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        ' The change percent is worked out here from the fields the worker left. For example,
        ' 1,200 now against 1,000 before gives |1200 − 1000| / 1000 × 100 = 20.00. With no earlier
        ' outflow it stays zero.
        If previousPeriodAmount > 0 Then
            outflowChangePercent = Math.Round((Math.Abs(totalPaid - previousPeriodAmount) / previousPeriodAmount) * 100, 2)
        Else
            outflowChangePercent = Nothing
        End If

        ' An equal or lower outflow counts as reduced and shows in green; when both are zero the
        ' text reads "reduced by 0%". A higher outflow shows in red, and the percent is left out
        ' when there is no earlier figure to compare with.
        If totalPaid <= previousPeriodAmount Then
            QuickInfoLabel2.Text = "Your payments outflow reduced by " & outflowChangePercent & "% in the same category from previous period"
            QuickInfoLabel2.ForeColor = Color.Green
        Else
            If previousPeriodAmount <= 0 Then
                QuickInfoLabel2.Text = "Your payments outflow increased in the same category from previous period"
            Else
                QuickInfoLabel2.Text = "Your payments outflow increased by " & outflowChangePercent & "% in the same category from previous period"
            End If
            QuickInfoLabel2.ForeColor = Color.Red
        End If

        ' A share of 50% or more shows in red and a smaller positive share in green. Zero, from no
        ' sales or no payments, shows in grey as 0%.
        If saleSharePercent > 0 Then
            If saleSharePercent >= 50 Then
                QuickInfoLabel1.Text = "These payments outflows are " & saleSharePercent & "% of total sale in the same period"
                QuickInfoLabel1.ForeColor = Color.Red
            Else
                QuickInfoLabel1.Text = "These payments outflows are " & saleSharePercent & "% of total sale in the same period"
                QuickInfoLabel1.ForeColor = Color.Green
            End If
        Else
            QuickInfoLabel1.Text = "These payments outflows are " & saleSharePercent & "% of total sale in the same period"
            QuickInfoLabel1.ForeColor = Color.DimGray
        End If

        ' The chart is restyled and redrawn after each search from the summary tables just filled.
        FormatChart()
        LoadChart()

    End Sub
    ''' <summary>
    ''' Writes the 1-based row position into the first cell, so the numbering follows the grid's
    ''' current display order. The Equals check skips the write when the value is already right, so
    ''' a paint does not change the cell each time.
    ''' </summary>
    Private Sub ResultsGrid_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        End If
    End Sub
    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub

    ''' <summary>
    ''' Puts every filter back to its load-time default and searches again.
    ''' </summary>
    Private Sub ResetButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetButton.Click
        PaymentModeComboBox.SelectedIndex = 0
        PaymentTypeComboBox.SelectedIndex = 0
        KeywordTextBox.Text = ""
        NarrationTextBox.Text = ""
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        RunSearch()
    End Sub

#End Region

#Region "Charts"

    ''' <summary>
    ''' Hides the gridlines, axis lines, axis labels and tick marks, so only the bars and their
    ''' point labels remain.
    ''' </summary>
    Private Sub FormatChart()

        ExpenseChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        ExpenseChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        ExpenseChart.ChartAreas(0).AxisX.LineWidth = 0
        ExpenseChart.ChartAreas(0).AxisY.LineWidth = 0
        ExpenseChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        ExpenseChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        ExpenseChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

    End Sub

    ''' <summary>
    ''' Draws one bar per summary row, all at X 0, and uses the running point index to attach each
    ''' label. Both modes pad their table to twelve rows with blank zero rows so the chart keeps
    ''' twelve slots; blank rows get no label.
    ''' </summary>
    Private Sub LoadChart()
        ExpenseChart.Series("Series1").Points.Clear()

        If chartMode = "1" Then

            Dim pointIndex As Integer = 0
            ' With no payments the mode summary is empty, and the method exits with the chart
            ' already cleared.
            Dim rowCount As Integer = modeSummaryTable.Rows.Count

            If rowCount > 0 Then
                ' The padding rows go into modeSummaryTable itself, so a later redraw of the same
                ' search finds twelve or more rows and adds none. With more than twelve modes, no
                ' padding is added at all.
                Dim emptyRows As Integer = 12 - rowCount
                'add new column to empty rows
                Do Until rowCount >= 12
                    modeSummaryTable.Rows.Add("", 0)
                    rowCount = rowCount + 1
                Loop

                ' The table is replaced by its sorted copy, so the sort also holds for later
                ' redraws. Points run from the smallest amount to the largest.
                modeSummaryTable.DefaultView.Sort = "Amount ASC"
                modeSummaryTable = modeSummaryTable.DefaultView.ToTable()

                For Each row As DataRow In modeSummaryTable.Rows
                    'add values to each bar
                    ExpenseChart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                    ExpenseChart.Series("Series1").YValueMembers = Val(row("Amount"))
                    If row("Type").ToString = "" Then
                        ExpenseChart.Series("Series1").Points(pointIndex).Label = ""
                    Else
                        'set label
                        If row("Type").ToString.Length > 20 Then
                            ' Names longer than 20 characters are cut to 20 and followed by "...".
                            ' A label reads like "Cash : " followed by the currency symbol and an
                            ' amount such as 1,50,000.00 in en-IN grouping.
                            ExpenseChart.Series("Series1").Points(pointIndex).Label = row("Type").ToString.Substring(0, 20) & "... : " & currencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        Else
                            ExpenseChart.Series("Series1").Points(pointIndex).Label = row("Type").ToString & " : " & currencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        End If
                    End If

                    pointIndex = pointIndex + 1
                Next
            Else
                Exit Sub
            End If

        Else

            Dim pointIndex As Integer = 0
            ' DoWork always leaves twelve rows in the month table, so this padding loop does not
            ' run after a completed search.
            Dim rowCount As Integer = monthSummaryTable.Rows.Count

            If rowCount > 0 Then
                Dim emptyRows As Integer = 12 - rowCount
                'add new column to empty rows
                Do Until rowCount = 12
                    monthSummaryTable.Rows.Add("", 0)
                    rowCount = rowCount + 1
                Loop

                ' Sorted by month number descending, so December is the first point and January
                ' the last.
                monthSummaryTable.DefaultView.Sort = "MonthCount DESC"
                monthSummaryTable = monthSummaryTable.DefaultView.ToTable()

                For Each row As DataRow In monthSummaryTable.Rows
                    'add values to each bar
                    ExpenseChart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                    ExpenseChart.Series("Series1").YValueMembers = Val(row("Amount"))
                    If row("Type").ToString = "" Then
                        ExpenseChart.Series("Series1").Points(pointIndex).Label = ""
                    Else
                        'set label
                        If row("Type").ToString.Length > 20 Then
                            ' Month names are three letters, so in this mode the label is the name
                            ' plus the formatted amount.
                            ExpenseChart.Series("Series1").Points(pointIndex).Label = row("Type").ToString.Substring(0, 20) & "... : " & currencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        Else
                            ExpenseChart.Series("Series1").Points(pointIndex).Label = row("Type").ToString & " : " & currencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        End If
                    End If

                    pointIndex = pointIndex + 1
                Next
            Else
                Exit Sub
            End If

        End If

        ' Axis scaling is recalculated for the new points.
        ExpenseChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Switches to pay-mode bars and swaps the button colours. The redraw is skipped while a search
    ''' runs, because the worker is rebuilding the same tables; the completed handler then draws in
    ''' the chosen mode.
    ''' </summary>
    Private Sub CategoryWiseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CategoryWiseButton.Click
        chartMode = "1"
        MonthWiseButton.BackColor = Color.FromArgb(224, 224, 224)
        MonthWiseButton.ForeColor = Color.Black
        CategoryWiseButton.BackColor = Color.FromArgb(25, 118, 210)
        CategoryWiseButton.ForeColor = Color.White
        If Not SearchWorker.IsBusy Then LoadChart()
    End Sub

    ''' <summary>
    ''' Same as the category button, but selects the month chart.
    ''' </summary>
    Private Sub MonthWiseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MonthWiseButton.Click
        chartMode = "2"
        CategoryWiseButton.BackColor = Color.FromArgb(224, 224, 224)
        CategoryWiseButton.ForeColor = Color.Black
        MonthWiseButton.BackColor = Color.FromArgb(25, 118, 210)
        MonthWiseButton.ForeColor = Color.White
        If Not SearchWorker.IsBusy Then LoadChart()
    End Sub

#End Region

    Private Sub TodayButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TodayButton.Click
        ' Both pickers are set to now, and RunSearch strips the time, so the search covers today
        ' only and skips the previous-period comparison.
        FromDatePicker.Value = Now
        ToDatePicker.Value = Now
        RunSearch()

    End Sub
    Private Sub YesterdayButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YesterdayButton.Click
        ' Yesterday only, built with the same AppUtilities.AddDaysTo call that the other range
        ' buttons use.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        RunSearch()

    End Sub

    Private Sub Last7DaysButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Last7DaysButton.Click
        ' The 7-day and 30-day buttons move only the start date; the end is always today.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        RunSearch()
    End Sub

    Private Sub Last30DaysButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Last30DaysButton.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' Each export handler returns silently when exportLocked is set, asks for confirmation with No
    ''' as the default button, and then passes its action word to PrintOrExport.
    ''' </summary>
    Private Sub ExportPdfIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportPdfIcon.Click
        If exportLocked = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        PrintOrExport("EXPORT")

    End Sub

    Private Sub PrintIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintIcon.Click
        If exportLocked = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        PrintOrExport("PRINT")

    End Sub

    Private Sub EmailIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EmailIcon.Click
        If exportLocked = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The email action builds the same PDF as the other actions; what happens with it is left
        ' to HandleReportAction.
        PrintOrExport("EMAIL")
    End Sub

#Region "Reports"

    ''' <summary>
    ''' Builds an RDLC local report from the company header (DataSet1) and printTable (DataSet2) and
    ''' hands it to InvoicePrinter2.HandleReportAction with the action word. Only the "SUCCESS" and
    ''' "INVALID" results produce feedback here.
    ''' </summary>
    Private Sub PrintOrExport(ByVal action As String)

        ' The check is on printTable, so it reflects the last successful search; after a failed
        ' search the table is empty.
        If printTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The empty string is passed as-is to GetHeaderPrintData, and the returned table becomes
        ' the report's DataSet1.
        headerTable = BillingData.GetHeaderPrintData(String.Empty)

        Dim report As Microsoft.Reporting.WinForms.LocalReport = New Microsoft.Reporting.WinForms.LocalReport()
        Try

            'set data source to report
            report.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", headerTable))
            ' The data set names must match those defined in the embedded report layout set below.
            report.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", printTable))

            'set layout 
            report.ReportEmbeddedResource = "ZalvoVia.rptpaymentoutreport.rdlc"

            ' The report receives its title and the searched period as dd-MM-yyyy.
            Dim titleParam As New Microsoft.Reporting.WinForms.ReportParameter("documentTitle", "Payment Out Report")
            Dim periodParam As New Microsoft.Reporting.WinForms.ReportParameter("timePeriod", "From " & Format(fromDate, "dd-MM-yyyy") & " to " & Format(toDate, "dd-MM-yyyy"))
            Dim params() As Microsoft.Reporting.WinForms.ReportParameter = {periodParam, titleParam}
            report.SetParameters(params)

            Dim tempFolder As String = String.Empty

            'Create a folder in TEMP PATH
            tempFolder = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
            ' When deletion fails because a file is open or access is denied, the error is
            ' swallowed and CreateDirectory leaves the existing folder in place.
            If Directory.Exists(tempFolder) = False Then
                Directory.CreateDirectory(tempFolder)
            Else
                ' The whole temp folder is deleted and recreated on each run, so files from
                ' earlier exports there are lost unless one is still open.
                Try
                    Directory.Delete(tempFolder, True)
                Catch ioEx As IOException
                Catch accessEx As UnauthorizedAccessException
                End Try
                Directory.CreateDirectory(tempFolder)
            End If

            ' The file name encodes the range as dd_MM_yyyy, so repeated runs over the same range
            ' produce the same path.
            Dim fromText As String = Format(fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim toText As String = Format(toDate, "dd-MM-yyyy").Replace("-", "_")
            Dim fileName As String = "Payment_Out_" & fromText & "_to_" & toText & ".pdf"
            pdfFilePath = tempFolder & "\" & fileName

            Dim result As String = InvoicePrinter2.HandleReportAction(action, tempFolder, fileName, pdfFilePath, report, "", "")
            ' The report is disposed right after the action returns. An exception before this line
            ' skips the dispose and lands in the catch below.
            report.Dispose()
            Me.Cursor = Windows.Forms.Cursors.Default
            Select Case result
                Case "SUCCESS"
                    ' Only EXPORT gets a success message.
                    If action = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            Me.Cursor = Windows.Forms.Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

#Region "Excel Export"

    ''' <summary>
    ''' Writes printTable to a single protected worksheet, saves it where the user chooses, and
    ''' opens it. Like PrintOrExport, it is blocked by exportLocked and needs rows from the last
    ''' successful search.
    ''' </summary>
    Private Sub ExportExcelIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportExcelIcon.Click

        If exportLocked = True Then
            Exit Sub
        End If

        If printTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

        Try

            Using package As New ExcelPackage
            Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Payment Out")
            sheet.Protection.IsProtected = True
            sheet.Cells.Style.WrapText = True
            ' LoadFromDataTable writes Col1 to Col8 as headers in row 1 and the data from row 2
            ' onward. The header texts are overwritten just below.
            sheet.Cells("A1").LoadFromDataTable(printTable, True)
            sheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            sheet.Column(1).Width = 10
            sheet.Column(2).Width = 15
            sheet.Column(2).Style.Numberformat.Format = "dd-MMM-yy"

            sheet.Column(3).Width = 20
            sheet.Column(4).Width = 40
            sheet.Column(5).Width = 20
            sheet.Column(5).Style.Numberformat.Format = "0.00"
            sheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            sheet.Column(6).Width = 20
            sheet.Column(7).Width = 20
            sheet.Column(8).Width = 20

            sheet.Cells("A1").Value = "S.No."
            sheet.Cells("B1").Value = "Date"
            sheet.Cells("C1").Value = "Type"
            sheet.Cells("D1").Value = "Name"
            sheet.Cells("E1").Value = "Amount"
            sheet.Cells("F1").Value = "Mode"
            sheet.Cells("G1").Value = "Payment Ref."
            sheet.Cells("H1").Value = "Description"

            Dim headerRange As ExcelRange = sheet.Cells("A1:H1")
            headerRange.Style.Font.Bold = True
            headerRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            headerRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            headerRange.Style.Fill.PatternType = ExcelFillStyle.Solid
            headerRange.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(0, 102, 204))
            headerRange.Style.Font.Color.SetColor(Color.White)

            ' The total goes two rows below the last data row. With 5 data rows in rows 2 to 6,
            ' row 7 stays blank and TOTAL lands in D8, with totalPaid in E8.
            sheet.Cells("D" & printTable.Rows.Count + 3).Value = "TOTAL"
            sheet.Cells("E" & printTable.Rows.Count + 3).Value = totalPaid


            Dim totalRange As ExcelRange = sheet.Cells("D" & (printTable.Rows.Count + 3) & ":E" & (printTable.Rows.Count + 3))
            totalRange.Style.Font.Bold = True
            totalRange.Style.Fill.PatternType = ExcelFillStyle.Solid
            totalRange.Style.Fill.BackgroundColor.SetColor(Color.FromArgb(224, 224, 224))

            ' The suggested file name uses the same dd_MM_yyyy range text as the PDF file.
            Dim saveDialog As New SaveFileDialog
            Dim fromText As String = String.Empty
            Dim toText As String = String.Empty
            fromText = Format(fromDate, "dd-MM-yyyy").Replace("-", "_")
            toText = Format(toDate, "dd-MM-yyyy").Replace("-", "_")
            saveDialog.FileName = "Payment_Out_" & fromText & "_to_" & toText

            saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveDialog.FilterIndex = 1

            If saveDialog.ShowDialog() = DialogResult.OK Then
                ' File.Create then Close creates or truncates the target first. WriteAllBytes then
                ' writes the whole workbook, and Process.Start opens it with the program
                ' registered for its extension.
                File.Create(saveDialog.FileName).Close()
                File.WriteAllBytes(saveDialog.FileName, package.GetAsByteArray())
                Me.Cursor = Cursors.Default
                Process.Start(saveDialog.FileName)
            End If

            ' The cursor is reset here too, so cancelling the dialog also restores it.
            Me.Cursor = Cursors.Default
            End Using

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any failure while building or saving shows the shared generic error message and
            ' leaves no partial state on the form.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
#End Region

    ''' <summary>
    ''' Runs once the form is visible. In admin mode without the report.export role, grid selection
    ''' is limited to one cell, clipboard copying is turned off, exportLocked is set, and the four
    ''' export icons get tooltips explaining why they do nothing.
    ''' </summary>
    Private Sub PaymentOutReportForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then
            ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            exportLocked = True
            HelpTips.SetToolTip(ExportExcelIcon, "This feature is not available in the Lite Edition.")
            HelpTips.SetToolTip(ExportPdfIcon, "This feature is not available in the Lite Edition.")
            HelpTips.SetToolTip(EmailIcon, "This feature is not available in the Lite Edition.")
            HelpTips.SetToolTip(PrintIcon, "This feature is not available in the Lite Edition.")
        End If

    End Sub

End Class
