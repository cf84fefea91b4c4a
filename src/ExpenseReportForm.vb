' Lets the user search recorded expenses by date range, type, payer, payee and payment mode, then
' shows the rows in a grid with totals, short summaries and a chart, and exports them. RunSearch
' copies the filter controls into fields and starts a background worker. DoWork fills the shared
' tables dt1 to dt4 and the totals from the compact SQL database. RunWorkerCompleted then updates
' the grid, labels and chart from that state on the UI thread. The export, print and email
' handlers read the same tables and refuse to run while a search is still in progress.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class ExpenseReportForm
    ''' <summary>
    ''' Connection string for every query. Each query in DoWork opens and disposes its own
    ''' connection built from it.
    ''' </summary>
    Dim Driver As String = BillingData.GetConnectionString()
    Dim SearchConnection As New SqlCeConnection(Driver)
    ''' <summary>
    ''' Currency symbol of the en-IN culture. It is put before every amount shown in labels and
    ''' chart points.
    ''' </summary>
    Dim currency As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol

    ''' <summary>
    ''' Raw search result, one row per expense in the shape of the SELECT in DoWork. The grid binds
    ''' to it and the export checks its row count.
    ''' </summary>
    Dim dt1 As New DataTable
    ''' <summary>
    ''' One row per expense name with its summed amount. It feeds the category chart.
    ''' </summary>
    Dim dt2 As New DataTable

    ''' <summary>
    ''' Twelve rows per search, one per calendar month, with summed amounts. It feeds the month
    ''' chart.
    ''' </summary>
    Dim dt3 As New DataTable
    ''' <summary>
    ''' Display-ready copy of dt1 with formatted dates, a serial number and renamed columns. The PDF
    ''' report and the Excel export use it.
    ''' </summary>
    Dim dt4 As New DataTable

    ''' <summary>
    ''' Set by FormClosing when the form is asked to close mid-search. RunWorkerCompleted then
    ''' closes the form instead of showing results.
    ''' </summary>
    Dim cancelSearch As Boolean = False

    ''' <summary>
    ''' Snapshot of the filter controls taken in RunSearch, so the worker thread never reads
    ''' controls directly.
    ''' </summary>
    Dim searchtype, searchexpensepaidby, searchexpensepaidto, searchexpensepaidmode As String
    Dim searcheffectivefrom, searcheffectiveto As DateTime

    ''' <summary>
    ''' Written by DoWork and read by RunWorkerCompleted. Other equals the grand total minus cash
    ''' minus bank.
    ''' </summary>
    Dim totalexpensepaidcash, totalexpensepaidbank, totalexpensepaidothers, totalexpenseprevious, searchtotalexpense As Decimal
    Dim percentagexpensecomparedtosale, percentageincreasedecrease As Decimal
    ''' <summary>
    ''' "1" draws the category chart and any other value draws the month chart. The two tab handlers
    ''' switch it.
    ''' </summary>
    Dim sortorderExpenseTypeGraph As String = "1"
    ''' <summary>
    ''' Set in Shown for restricted users. While true, every export, print and email handler returns
    ''' at once.
    ''' </summary>
    Dim limitedControlAccess As Boolean = False

    Dim dtcompanyinfo As New DataTable
    Dim exportpdfname As String = String.Empty

    ''' <summary>
    ''' Checks the view right, sets a default 30-day range, loads the lookup lists and table
    ''' schemas, then runs the first search.
    ''' </summary>
    Private Sub ExpenseReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'user access check 
        If Not UserRights.IsAllowed("expense_report", "View") Then 'form, action
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Exit Sub stops the lookups and the first search from running on a form that is
            ' already closing.
            Me.Close()
            Exit Sub
        End If

        ' Default range is the last 30 days up to today. RunSearch later trims both values to
        ' their dates.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToDatePicker.Value = Now

        searcheffectivefrom = FromDatePicker.Value.Date
        searcheffectiveto = UpToDatePicker.Value.Date

        LoadingPictureBox.Visible = False
        NoRecordsPictureBox.Visible = True
        ResultsGrid.Visible = False

        ' Lookups load before RunSearch so the payment-mode combo has a selected item to snapshot.
        fillbankacdetails()
        loadexpensetype()
        fillpaidbyautocomplete()
        fillpaidtoautocomplete()

        ' Schemas must exist before DoWork, because DoWork adds rows by column position.
        createtypewisetable()
        createmonthwisetable()
        createexporttable()

        RunSearch()
    End Sub
    ''' <summary>
    ''' Column order matches the Rows.Add call in DoWork, which passes the type first and then the
    ''' amount.
    ''' </summary>
    Private Sub createtypewisetable()
        dt2.Columns.Add("Type", GetType(String))
        dt2.Columns.Add("Amount", GetType(Decimal))
    End Sub
    ''' <summary>
    ''' MonthCount keeps months sortable. Type holds the short month name used as the chart label.
    ''' </summary>
    Private Sub createmonthwisetable()
        dt3.Columns.Add("MonthCount", GetType(Integer))
        dt3.Columns.Add("Type", GetType(String))
        dt3.Columns.Add("Amount", GetType(Decimal))
    End Sub
    ''' <summary>
    ''' Column order matches the Rows.Add call in DoWork. The Excel export later removes CreatedOn
    ''' and Remarks and labels the remaining columns A to I.
    ''' </summary>
    Private Sub createexporttable()
        dt4.Columns.Add("Serial", GetType(String))
        dt4.Columns.Add("TranDate", GetType(String))
        dt4.Columns.Add("Type", GetType(String))
        dt4.Columns.Add("Amount", GetType(Decimal))
        dt4.Columns.Add("PayTo", GetType(String))
        dt4.Columns.Add("PayBy", GetType(String))
        dt4.Columns.Add("PayMode", GetType(String))
        dt4.Columns.Add("Remarks", GetType(String))
        dt4.Columns.Add("PayRef", GetType(String))
        dt4.Columns.Add("CreatedBy", GetType(String))
        dt4.Columns.Add("CreatedOn", GetType(String))
    End Sub
    ''' <summary>
    ''' Fills the payment-mode combo with the first column of each row of the "bank" lookup.
    ''' </summary>
    Private Sub fillbankacdetails()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")

        For row As Integer = 0 To dt.Rows.Count - 1
            PaymentModeCombo.Items.Add(dt.Rows(row).Item(0).ToString())
        Next
        ' The first lookup entry becomes the default selection. DoWork skips the pay-mode filter
        ' only when that entry reads "Any" or is empty.
        PaymentModeCombo.SelectedIndex = 0
    End Sub
    Private Sub loadexpensetype()
        ExpenseTypeCombo.DataSource = BillingData.LoadLookupTable("expense")
        ExpenseTypeCombo.ValueMember = "Id"
        ExpenseTypeCombo.DisplayMember = "ExpenseName"
        ' Clearing the text after binding leaves the type filter empty, so the first search covers
        ' all types.
        ExpenseTypeCombo.Text = ""
    End Sub
    Private Sub fillpaidbyautocomplete()
        'fill autocomplete textbox
        Dim HintCollection As New AutoCompleteStringCollection
        Dim dtS As New DataTable
        dtS = BillingData.LoadLookupTable("expensepaidbyunique")
        ' The hint list is attached only when the lookup returns rows. Otherwise the textbox keeps
        ' whatever source it had before.
        If dtS.Rows.Count > 0 Then
            For Each dry As DataRow In dtS.Rows
                'this is how you add data to collection
                HintCollection.Add(dry.Item("PaidBy").ToString())
            Next
            'this is how you bind the textbox to the collection
            PaidByInput.AutoCompleteCustomSource = HintCollection
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the payer hints, but reads the distinct PaidTo values.
    ''' </summary>
    Private Sub fillpaidtoautocomplete()
        'fill autocomplete textbox
        Dim HintCollection As New AutoCompleteStringCollection
        Dim dtS As New DataTable
        dtS = BillingData.LoadLookupTable("expensepaidtounique")
        If dtS.Rows.Count > 0 Then
            For Each dry As DataRow In dtS.Rows
                'this is how you add data to collection
                HintCollection.Add(dry.Item("PaidTo").ToString())
            Next
            'this is how you bind the textbox to the collection
            PaidToInput.AutoCompleteCustomSource = HintCollection
        End If
    End Sub
    ''' <summary>
    ''' Starts a search unless one is already running. Only one worker run can exist at a time, so a
    ''' second request gets a message instead.
    ''' </summary>
    Public Sub RunSearch()
        If Not SearchBackgroundWorker.IsBusy = True Then 'not busy, start search
            TotalValueLabel.Text = "---"
            PaidInCashText.Text = ""
            PaidThroughBankText.Text = ""
            PaidOthersText.Text = ""
            QuickInfoText1.Text = ""
            QuickInfoText2.Text = ""

            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            ResultsGrid.Visible = False

            ' Filters are copied into fields here on the UI thread. DoWork reads only these
            ' fields, because controls must not be touched from the worker thread.
            searchtype = Trim(ExpenseTypeCombo.Text)
            searchexpensepaidby = Trim(PaidByInput.Text)
            searchexpensepaidto = Trim(PaidToInput.Text)
            ' SelectedItem can be Nothing. In VB, Nothing compares equal to String.Empty, so the
            ' pay-mode filter is then left out.
            searchexpensepaidmode = PaymentModeCombo.SelectedItem

            'to refresh date picker everytime
            searcheffectivefrom = FromDatePicker.Value.Date
            searcheffectiveto = UpToDatePicker.Value.Date

            'make system free to continue run search in background
            SearchBackgroundWorker.RunWorkerAsync()
        Else 'system busy- show error message
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Runs off the UI thread. It queries the matching expenses, builds the per-type, per-month and
    ''' export tables, and computes the totals, the previous-period total and the sales total.
    ''' </summary>
    Private Sub SearchBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchBackgroundWorker.DoWork
        'to refresh datagridview .datasource 
        Dim sql As String = "Select CONVERT(NVARCHAR(10), E.TranDate, 101) AS TranDate, EM.ExpenseName, E.PaidTo, E.Amount, E.PayMode, E.PaidBy, E.ChequeNo, E.Remarks, E.CreatedBy, E.CreatedOn, E.Id, E.TranDate AS TranDate1 " & _
                       "from ExpenseRegister E, ExpenseMaster EM where EM.Id = E.Type and E.Deleted = 0 and E.TranDate >= @FromDate and E.TranDate <= @ToDate "

        ' sqladd collects only the filters the user filled in, joined with "and". sqlend fixes the
        ' order to ascending Id.
        Dim sqladd As String = String.Empty
        Dim sqlend As String = String.Empty

        ' Each text filter is a LIKE with wildcards on both sides. For example, a payer of "ram"
        ' matches any PaidBy that contains "ram".
        If Not searchtype = String.Empty Then
            sqladd = "EM.ExpenseName like @Type"
        End If
        If Not searchexpensepaidby = String.Empty Then
            If sqladd = String.Empty Then
                sqladd = "E.PaidBy like @PaidBy"
            Else
                sqladd = sqladd & " and E.PaidBy like @PaidBy"
            End If
        End If
        If Not searchexpensepaidto = String.Empty Then
            If sqladd = String.Empty Then
                sqladd = "E.PaidTo like @PaidTo"
            Else
                sqladd = sqladd & " and E.PaidTo like @PaidTo"
            End If
        End If
        ' "Any" is the combo's no-filter choice. Any other mode is matched with LIKE, so it also
        ' matches modes that contain that text.
        If Not searchexpensepaidmode = String.Empty And Not searchexpensepaidmode = "Any" Then
            If sqladd = String.Empty Then
                sqladd = "E.PayMode like @PayMode"
            Else
                sqladd = sqladd & " and E.PayMode like @PayMode"
            End If
        End If

        sqlend = " Order By E.Id ASC"

        ' " and " is inserted only when some filter exists, because the base query already ends
        ' with the date condition.
        If sqladd = String.Empty Then
            sql = String.Concat(sql, sqladd, sqlend)
        Else
            sql = String.Concat(sql, " and ", sqladd, sqlend)
        End If


        Using ConSearch As New SqlCeConnection(Driver)
            Using CmdSearch As New SqlCeCommand(sql, ConSearch)
                With CmdSearch
                    ' All four LIKE parameters are always added, even when sqladd does not
                    ' reference them. This keeps the parameter set the same whatever filters are
                    ' chosen.
                    .Parameters.AddWithValue("Type", "%" & searchtype & "%")
                    .Parameters.AddWithValue("PaidTo", "%" & searchexpensepaidto & "%")
                    .Parameters.AddWithValue("PaidBy", "%" & searchexpensepaidby & "%")
                    .Parameters.AddWithValue("PayMode", "%" & searchexpensepaidmode & "%")

                    ' The dates carry no time part, so ToDate is midnight at the start of the end
                    ' day.
                    .Parameters.AddWithValue("FromDate", searcheffectivefrom)
                    .Parameters.AddWithValue("ToDate", searcheffectiveto)
                End With
                'fill all in the datatable
                Using sda As New SqlCeDataAdapter(CmdSearch)
                    ' A fresh table replaces dt1 each run, so the grid's old DataSource is never
                    ' refilled while bound.
                    dt1 = New DataTable
                    sda.Fill(dt1)
                End Using
            End Using
        End Using

        'generate type paid wise 
        dt2.Clear()
        Dim typeamount As Decimal = 0.0

        For Each dr As DataRow In dt1.Rows
            ' Adds a type only the first time its name is seen. When Select finds no row,
            ' FirstOrDefault gives Nothing and IndexOf returns -1. Single quotes are doubled so
            ' names with apostrophes stay valid in the filter expression.
            If dt2.Rows.IndexOf(dt2.Select(String.Format("Type = '{0}'", dr("ExpenseName").Replace("'", "''"))).FirstOrDefault()) < 0 Then
                ' SUM over rows with this expense name. Compute returns DBNull when nothing
                ' matches, and that case is turned into "0" before Val.
                Dim amt As Object = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "ExpenseName = '" & dr("ExpenseName").Replace("'", "''") & "'")), "0", dt1.Compute("SUM(Amount)", "ExpenseName = '" & dr("ExpenseName").Replace("'", "''") & "'"))
                typeamount = Val(amt)
                dt2.Rows.Add(dr("ExpenseName"), Math.Round(typeamount, 2))
            End If
        Next

        'generate month wise
        Dim monthAmount As Decimal = 0.0
        ' Walks months 1 to 12 so dt3 always ends with exactly twelve rows, including months with
        ' no spending.
        Dim monthCount As Integer = 1
        Dim monthname As String = String.Empty
        dt3.Clear()
        While monthCount <= 12
            Dim amt As Object
            If monthCount < 10 Then
                amt = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & monthCount & "/*'")), "0", dt1.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & monthCount & "/*'"))
            Else
                amt = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & monthCount & "/*'")), "0", dt1.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & monthCount & "/*'"))
            End If
            monthAmount = Val(amt)

            Select Case monthCount
                Case 1
                    monthname = "Jan"
                Case 2
                    monthname = "Feb"
                Case 3
                    monthname = "Mar"
                Case 4
                    monthname = "Apr"
                Case 5
                    monthname = "May"
                Case 6
                    monthname = "Jun"
                Case 7
                    monthname = "Jul"
                Case 8
                    monthname = "Aug"
                Case 9
                    monthname = "Sep"
                Case 10
                    monthname = "Oct"
                Case 11
                    monthname = "Nov"
                Case 12
                    monthname = "Dec"
            End Select

            ' One row per month, for example (3, "Mar", 1250.00).
            dt3.Rows.Add(monthCount, monthname, Math.Round(monthAmount, 2))

            monthCount = monthCount + 1
        End While

        'generate total

        'search type wise total
        Dim totalexpense As Object = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "")), "0", dt1.Compute("SUM(Amount)", ""))
        ' Grand total of every row in dt1. The empty filter string selects all rows.
        searchtotalexpense = Val(totalexpense)

        'CASH
        Dim totalexpensecash As Object = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "PayMode = 'Cash'")), "0", dt1.Compute("SUM(Amount)", "PayMode = 'Cash'"))
        ' Only rows whose PayMode is exactly 'Cash'.
        totalexpensepaidcash = Val(totalexpensecash)

        'CARD BANK TRANSFER OTHERS
        Dim totalexpenseothers As Object = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "Not PayMode = 'Cash' AND Not PayMode = 'Cheque' AND Not PayMode = 'Demand Draft' AND Not PayMode = 'Mobile Wallet' AND Not PayMode = 'Voucher'")), "0", dt1.Compute("SUM(Amount)", "Not PayMode = 'Cash' AND Not PayMode = 'Cheque' AND Not PayMode = 'Demand Draft' AND Not PayMode = 'Mobile Wallet' AND Not PayMode = 'Voucher'"))
        ' The bank figure sums every mode except cash, cheque, demand draft, mobile wallet and
        ' voucher. Those four non-cash modes then end up in "others" as the total minus cash minus
        ' bank. For example, 10000 total, 3000 cash and 5000 bank leaves 2000 others.
        totalexpensepaidbank = Val(totalexpenseothers)

        'calculate others 
        totalexpensepaidothers = searchtotalexpense - totalexpensepaidcash - totalexpensepaidbank

        'quick summary
        'Percentage comparison if previous period expense is reduced or increased
        Dim searcheffectivedayscount As Integer = DateDiff(DateInterval.Day, searcheffectivefrom, searcheffectiveto)
        ' Reset each run so a stale previous total never reaches RunWorkerCompleted.
        totalexpenseprevious = 0


        ' A one-day range gives a day count of 0 and skips the previous-period query. The increase
        ' or decrease then shows as 0.
        If searcheffectivedayscount > 0 Then
            Dim sql1add As String = "SELECT SUM(E.Amount) AS Expr1 from ExpenseRegister E, ExpenseMaster EM where EM.Id = E.Type and E.Deleted = 0 and E.TranDate >= @FromDate and E.TranDate <= @ToDate"
            If Not sqladd = String.Empty Then
                ' The same filter text is reused, so the previous period is compared within the
                ' same type, payer, payee and mode.
                sql1add = String.Concat(sql1add, " and ", sqladd)
            End If
            Using con As New SqlCeConnection(Driver)
                Using Cmd As New SqlCeCommand(sql1add, con)
                    Cmd.Parameters.AddWithValue("Type", "%" & searchtype & "%")
                    Cmd.Parameters.AddWithValue("PaidTo", "%" & searchexpensepaidto & "%")
                    Cmd.Parameters.AddWithValue("PaidBy", "%" & searchexpensepaidby & "%")
                    Cmd.Parameters.AddWithValue("PayMode", "%" & searchexpensepaidmode & "%")

                    ' The previous period has the same length and ends the day before FromDate.
                    ' For June 11 to June 20, the count is 9, so it runs from June 1 to June 10.
                    Cmd.Parameters.AddWithValue("FromDate", searcheffectivefrom.AddDays((searcheffectivedayscount + 1) * -1))
                    Cmd.Parameters.AddWithValue("ToDate", searcheffectivefrom.AddDays(-1))
                    con.Open()
                    Using reader As SqlCeDataReader = Cmd.ExecuteReader()
                        ' SUM returns one row holding DBNull when nothing matches. Both that case
                        ' and a missing row give 0.
                        If reader.Read Then
                            If reader("Expr1") Is DBNull.Value Then
                                totalexpenseprevious = 0
                            Else
                                totalexpenseprevious = Val(reader("Expr1"))
                            End If
                        Else
                            totalexpenseprevious = 0
                            reader.Close()
                        End If
                    End Using
                End Using
            End Using
        Else
            percentageincreasedecrease = 0
        End If

        'quick summary
        'Percentage comparison with sales .
        'Percentage increase first period to 2nd period
        Dim total As Decimal = 0
        percentagexpensecomparedtosale = 0
        ' Sales total for the same dates, with no expense filters applied, as the base for the
        ' expense-to-sales percentage.
        Dim salesql As String = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        Using Con As New SqlCeConnection(Driver)
            Using Cmd As New SqlCeCommand(salesql, Con)
                Cmd.Parameters.AddWithValue("FromDate", searcheffectivefrom)
                Cmd.Parameters.AddWithValue("ToDate", searcheffectiveto)
                Con.Open()
                Using reader As SqlCeDataReader = Cmd.ExecuteReader()
                    If reader.Read Then
                        If reader("Expr1") Is DBNull.Value Then
                            total = 0
                        Else
                            total = Val(reader("Expr1"))
                        End If
                    Else
                        total = 0
                        reader.Close()
                    End If
                End Using
            End Using
        End Using

        If total > 0 Then
            ' For example, 5000 of expenses against 20000 of sales gives 25.00. With no sales the
            ' percentage stays 0, which avoids dividing by zero.
            percentagexpensecomparedtosale = Math.Round((searchtotalexpense / total) * 100, 2)
        Else
            percentagexpensecomparedtosale = 0
        End If

        'List different variables
        Dim fserialno, fdate, ftypeofexpense, fexpenseamount, fpaidto, fpaidby, fmode, fpayref, frmarks, foperator, fcratedon As String
        fserialno = String.Empty
        fdate = String.Empty
        ftypeofexpense = String.Empty
        fexpenseamount = String.Empty
        fpaidto = String.Empty
        fpaidby = String.Empty
        fmode = String.Empty
        fpayref = String.Empty
        frmarks = String.Empty
        foperator = String.Empty
        fcratedon = String.Empty

        'Create column list 
        Dim counter As Integer = 1
        dt4.Clear()
        For Each drsale As DataRow In dt1.Rows
            ' The running counter becomes the serial text, numbering rows 1, 2, 3 in dt1 order.
            fserialno = counter
            ' Uses the raw TranDate1 column instead of the mm/dd/yyyy text, so the export shows
            ' dd-MM-yyyy.
            fdate = DateTime.Parse(drsale("TranDate1")).ToString("dd-MM-yyyy")
            ftypeofexpense = drsale("ExpenseName").ToString()
            fpaidto = drsale("PaidTo").ToString()
            fpaidby = drsale("PaidBy").ToString()
            ' Val gives a Double, which is passed on as text and converted back to Decimal by the
            ' Amount column of dt4.
            fexpenseamount = Val(drsale("Amount").ToString())
            fmode = drsale("PayMode").ToString()
            frmarks = drsale("Remarks").ToString()
            fpayref = drsale("ChequeNo").ToString()
            foperator = drsale("CreatedBy").ToString()
            ' Only the time of entry is kept for the export, in 12-hour form such as 03:45 PM.
            fcratedon = DateTime.Parse(drsale("CreatedOn")).ToString("hh:mm tt")

            ' Argument order follows the dt4 columns: Remarks comes before the payment reference.
            dt4.Rows.Add(fserialno, fdate, ftypeofexpense, fexpenseamount, fpaidto, fpaidby, fmode, frmarks, fpayref, foperator, fcratedon)
            counter = counter + 1
        Next

    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork. It handles a pending close or an error, binds the grid,
    ''' fills the totals and summary texts, and redraws the chart.
    ''' </summary>
    Private Sub SearchBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchBackgroundWorker.RunWorkerCompleted
        'check if system should be closed or not
        If cancelSearch = True Then
            ' FormClosing cancelled the first close while the worker ran. The worker is no longer
            ' busy here, so this close can go through.
            Me.Close()
            cancelSearch = False
            Exit Sub
        End If

        ' If DoWork threw, the tables may be half built, so nothing is bound or drawn.
        If e.Error IsNot Nothing Then
            LoadingPictureBox.Visible = False
            NoRecordsPictureBox.Visible = True
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        LoadingPictureBox.Visible = False

        ' Shows the empty-state picture when no rows matched and the grid otherwise.
        If dt1.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            ResultsGrid.Visible = True
        End If

        'format datagrid properly
        ResultsGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' The row height must be set before binding because it applies to the rows created at
        ' binding.
        ResultsGrid.RowTemplate.Height = 35
        ResultsGrid.DataSource = dt1

        ResultsGrid.ClearSelection()
        ResultsGrid.PerformLayout()
        ' Columns are hidden by position. Changing the SELECT column list or the grid's columns
        ' shifts which values these hide.
        ResultsGrid.Columns(11).Visible = False
        ResultsGrid.Columns(10).Visible = False
        ResultsGrid.Columns(9).Visible = False
        ResultsGrid.Columns(1).Visible = False

        'update total
        TotalValueLabel.Text = currency + " " + searchtotalexpense.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        'update quick summary
        PaidInCashText.Text = "Paid in cash : " + currency + " " + totalexpensepaidcash.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        PaidThroughBankText.Text = "Paid through bank : " + currency + " " + totalexpensepaidbank.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        PaidOthersText.Text = "Paid through others : " + currency + " " + totalexpensepaidothers.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        If totalexpenseprevious > 0 Then
            ' The change is taken as an absolute value against the previous period. For example,
            ' 8000 before and 10000 now gives 25. The wording below picks the direction.
            percentageincreasedecrease = Math.Round((Math.Abs(searchtotalexpense - totalexpenseprevious) / totalexpenseprevious) * 100, 2)
        Else
            percentageincreasedecrease = 0
        End If

        'Percentage comparison if previous period expense is reduced or increased
        If searchtotalexpense <= totalexpenseprevious Then
            ' This branch also covers both totals being zero, which reads as reduced by 0%.
            QuickInfoText2.Text = "Your expenses reduced by " & percentageincreasedecrease & "% in the same category from previous period"
            QuickInfoText2.ForeColor = Color.Green
        Else
            ' With no previous spending no percentage can be formed, so the message gives no
            ' number.
            If totalexpenseprevious <= 0 Then
                QuickInfoText2.Text = "Attention!! Your expenses increased in the same category from previous period"
            Else
                QuickInfoText2.Text = "Attention!! Your expenses increased by " & percentageincreasedecrease & " % in the same category from previous period"
            End If
            QuickInfoText2.ForeColor = Color.Red
        End If


        'Percentage comparison with sales
        If percentagexpensecomparedtosale > 0 Then
            ' Above 25% of sales shows red. Above 0 and up to 25% shows green, and 0 (no sales or
            ' no expenses) shows grey.
            If percentagexpensecomparedtosale > 25 Then
                QuickInfoText1.Text = "These expenses are " & percentagexpensecomparedtosale & "% of total sale in the same period"
                QuickInfoText1.ForeColor = Color.Red
            Else
                QuickInfoText1.Text = "These expenses are " & percentagexpensecomparedtosale & "% of total sale in the same period"
                QuickInfoText1.ForeColor = Color.Green
            End If
        Else
            QuickInfoText1.Text = "These expenses are " & percentagexpensecomparedtosale & "% of total sale in the same period"
            QuickInfoText1.ForeColor = Color.DimGray
        End If

        'draw chart
        drawexpensetypewise()
        ' Axis styling runs first, then the points are drawn for whichever tab is selected.
        drawexpensetypewises()
    End Sub
    ''' <summary>
    ''' Writes the 1-based row number into the first cell as each row paints. For example, row index
    ''' 4 shows 5. The Equals check skips the write when the number is already there, so painting
    ''' does not trigger endless updates.
    ''' </summary>
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub
    ''' <summary>
    ''' Shows a floating bar with the entry time and operator of the hovered row, but only when the
    ''' dashboard setting for hover info is on.
    ''' </summary>
    Private Sub ResultsGrid_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ResultsGrid.CellMouseMove
        If My.Forms.DashboardForm.ShowRecordInfoMouseHover = True AndAlso e.RowIndex >= 0 Then
            Dim mouseLoc As Point = Control.MousePosition

            ' Turns the screen position of the mouse into form coordinates. The -5 and -23 offsets
            ' move the bar slightly left of and above the pointer.
            Dim padx As Integer = mouseLoc.X - Me.Location.X - 5
            Dim pady As Integer = mouseLoc.Y - Me.Location.Y - 23

            Dim tipLoc As Point = New Point(padx, pady)
            InfoBarHost.Location = tipLoc
            ' Reads the grid cells by position, so these indexes must follow any change to the
            ' grid's columns.
            HoverMessageText.Text = "Entry Time : " & Format(ResultsGrid.Rows(e.RowIndex).Cells(10).Value, "dd/MM/yyyy hh:mm:ss") & "    Operator : " & ResultsGrid.Rows(e.RowIndex).Cells(9).Value.ToString()
            InfoBarHost.Visible = True

        End If
    End Sub
    Private Sub ResultsGrid_MouseLeave(sender As Object, e As EventArgs) Handles ResultsGrid.MouseLeave
        InfoBarHost.Visible = False
    End Sub
    ''' <summary>
    ''' Searches with whatever filters are currently in the controls.
    ''' </summary>
    Private Sub SearchButtonControl_Click(sender As Object, e As EventArgs) Handles SearchButtonControl.Click
        RunSearch()
    End Sub
    Private Sub ResetButtonControl_Click(sender As Object, e As EventArgs) Handles ResetButtonControl.Click
        'clear fields 
        PaymentModeCombo.SelectedIndex = 0
        ExpenseTypeCombo.Text = ""
        PaidByInput.Text = ""
        PaidToInput.Text = ""
        ' Puts the filters back to the same defaults as on load, then searches again.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToDatePicker.Value = Now

        RunSearch()
    End Sub
    ''' <summary>
    ''' Hides the grid lines, axis lines, labels and tick marks so only the bars and their labels
    ''' show.
    ''' </summary>
    Private Sub drawexpensetypewise()
        SummaryChartControl.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        SummaryChartControl.ChartAreas(0).AxisY.MajorGrid.Enabled = False

        SummaryChartControl.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        SummaryChartControl.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        SummaryChartControl.ChartAreas(0).AxisX.LineWidth = 0 'to make line disappear
        SummaryChartControl.ChartAreas(0).AxisY.LineWidth = 0 'to make line disappear

        SummaryChartControl.ChartAreas(0).AxisX.LabelStyle.Enabled = False 'to make number on axis X disappear
        SummaryChartControl.ChartAreas(0).AxisY.LabelStyle.Enabled = False 'to make number on axis Y disappear

        SummaryChartControl.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        SummaryChartControl.ChartAreas(0).AxisY.MajorTickMark.Enabled = False

        SummaryChartControl.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        SummaryChartControl.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
    End Sub
    ''' <summary>
    ''' Redraws Series1 from dt2 or dt3, depending on the selected tab. If the chosen table is
    ''' empty, the points stay cleared.
    ''' </summary>
    Private Sub drawexpensetypewises()
        SummaryChartControl.Series("Series1").Points.Clear()

        'for categorywise
        If sortorderExpenseTypeGraph = "1" Then
            Dim count As Integer = 0
            ' Pads the category table to twelve rows with blank, zero-amount entries so the chart
            ' always has at least twelve bars. For example, three types get nine blank rows.
            Dim missingrow As Integer = dt2.Rows.Count

            If missingrow > 0 Then
                If missingrow < 12 Then
                    While Not missingrow = 12
                        dt2.Rows.Add("", 0)
                        missingrow = missingrow + 1
                    End While
                End If

                'sort datatable
                dt2.DefaultView.Sort = "Amount ASC"
                ' dt2 is replaced by a copy sorted by ascending amount, so the padding rows stay
                ' in it until the next search clears it. Zero-amount padding therefore sorts
                ' first.
                dt2 = dt2.DefaultView.ToTable
                For Each dr As DataRow In dt2.Rows
                    ' Points are added in table order, so Points(count) is always the point just
                    ' added.
                    SummaryChartControl.Series("Series1").Points.AddXY(0, Val(dr("Amount")))
                    SummaryChartControl.Series("Series1").YValueMembers = Val(dr("Amount"))
                    If dr("Type").ToString() = "" Then
                        SummaryChartControl.Series("Series1").Points(count).Label = ""
                    Else
                        ' Labels keep at most the first 20 characters of the type name, followed
                        ' by the formatted amount.
                        If dr("Type").ToString().Length > 20 Then
                            SummaryChartControl.Series("Series1").Points(count).Label = dr("Type").ToString().Substring(0, 20) & " : " & currency + " " + Val(dr("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        Else
                            SummaryChartControl.Series("Series1").Points(count).Label = dr("Type").ToString() & " : " & currency + " " + Val(dr("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        End If
                    End If
                    count = count + 1
                Next
            Else
                Exit Sub
            End If

        Else 'for monthwise
            Dim count As Integer = 0
            ' After a search dt3 already has twelve rows, so this padding loop normally adds
            ' nothing.
            Dim missingrow As Integer = dt3.Rows.Count

            If missingrow > 0 Then
                While Not missingrow = 12
                    dt3.Rows.Add("", 0)
                    missingrow = missingrow + 1
                End While

                'sort datatable
                dt3.DefaultView.Sort = "MonthCount DESC"
                ' Sorted by month number descending, so December is added first and January last.
                dt3 = dt3.DefaultView.ToTable

                For Each dr As DataRow In dt3.Rows
                    SummaryChartControl.Series("Series1").Points.AddXY(0, Val(dr("Amount")))
                    SummaryChartControl.Series("Series1").YValueMembers = Val(dr("Amount"))
                    If dr("Type").ToString() = "" Then
                        SummaryChartControl.Series("Series1").Points(count).Label = ""
                    Else
                        If dr("Type").ToString().Length > 20 Then
                            SummaryChartControl.Series("Series1").Points(count).Label = dr("Type").ToString().Substring(0, 20) & " : " & currency + " " + Val(dr("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        Else
                            SummaryChartControl.Series("Series1").Points(count).Label = dr("Type").ToString() & " : " & currency + " " + Val(dr("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        End If
                    End If
                    count = count + 1
                Next
            Else
                Exit Sub
            End If
        End If
        ' Lets the chart recompute its axis ranges for the new points.
        SummaryChartControl.ResetAutoValues()
    End Sub
    ''' <summary>
    ''' Switches to the category chart and highlights its tab.
    ''' </summary>
    Private Sub CategoryTabText_Click(sender As Object, e As EventArgs) Handles CategoryTabText.Click
        sortorderExpenseTypeGraph = "1"
        MonthTabText.BackColor = Color.FromArgb(224, 224, 224)
        MonthTabText.ForeColor = Color.Black
        CategoryTabText.BackColor = Color.FromArgb(25, 118, 210)
        CategoryTabText.ForeColor = Color.White
        ' A running search draws the chart for the chosen view when it completes.
        If Not SearchBackgroundWorker.IsBusy Then drawexpensetypewises()
    End Sub
    ''' <summary>
    ''' Switches to the month chart. As with the category tab, it redraws only when no search is
    ''' running.
    ''' </summary>
    Private Sub MonthTabText_Click(sender As Object, e As EventArgs) Handles MonthTabText.Click
        sortorderExpenseTypeGraph = "2"
        CategoryTabText.BackColor = Color.FromArgb(224, 224, 224)
        CategoryTabText.ForeColor = Color.Black
        MonthTabText.BackColor = Color.FromArgb(25, 118, 210)
        MonthTabText.ForeColor = Color.White
        If Not SearchBackgroundWorker.IsBusy Then drawexpensetypewises()
    End Sub
    ''' <summary>
    ''' Both pickers set to today make a one-day search, so the previous-period comparison is
    ''' skipped.
    ''' </summary>
    Private Sub TodayButtonLabel_Click(sender As Object, e As EventArgs) Handles TodayButtonLabel.Click
        FromDatePicker.Value = Now
        UpToDatePicker.Value = Now
        RunSearch()
    End Sub
    ''' <summary>
    ''' A single-day search on yesterday's date.
    ''' </summary>
    Private Sub YesterdayButtonLabel_Click(sender As Object, e As EventArgs) Handles YesterdayButtonLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UpToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        RunSearch()
    End Sub
    ''' <summary>
    ''' Searches the range from seven days ago up to today.
    ''' </summary>
    Private Sub SevenDaysButtonLabel_Click(sender As Object, e As EventArgs) Handles SevenDaysButtonLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToDatePicker.Value = Now
        RunSearch()
    End Sub
    ''' <summary>
    ''' Searches the range from thirty days ago up to today.
    ''' </summary>
    Private Sub ThirtyDaysButtonLabel_Click(sender As Object, e As EventArgs) Handles ThirtyDaysButtonLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToDatePicker.Value = Now
        RunSearch()
    End Sub
    Private Sub PdfIcon_Click(sender As Object, e As EventArgs) Handles PdfIcon.Click
        If limitedControlAccess Then
            Exit Sub
        End If
        ' Defaults to No, so pressing Enter does not start an export by mistake.
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        exportandprintpdf("EXPORT")
    End Sub
    Private Sub PrintIcon_Click(sender As Object, e As EventArgs) Handles PrintIcon.Click
        If limitedControlAccess Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        exportandprintpdf("PRINT")
    End Sub
    Private Sub EmailIcon_Click(sender As Object, e As EventArgs) Handles EmailIcon.Click
        If limitedControlAccess Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        exportandprintpdf("EMAIL")
    End Sub
    ''' <summary>
    ''' Builds a local report from the company header and dt4 and hands it to
    ''' InvoicePrinter2.HandleReportAction. The mode text is passed straight through and decides
    ''' whether the result is exported, printed or emailed.
    ''' </summary>
    Private Sub exportandprintpdf(mode As String)
        If SearchBackgroundWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Checks dt1, the table bound to the grid. dt4 has the same rows, since DoWork builds it
        ' from dt1.
        If dt1.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'generate company info 
        dtcompanyinfo = BillingData.GetHeaderPrintData("")

        Dim pdfrep As New Microsoft.Reporting.WinForms.LocalReport

        Me.Cursor = Cursors.WaitCursor

        Try
            ' The data source names must match the dataset names inside the embedded report
            ' definition.
            pdfrep.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dtcompanyinfo))
            pdfrep.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", dt4))

            pdfrep.ReportEmbeddedResource = "ZalvoVia.rptexpensereport.rdlc"

            ' The period shown on the report comes from the last search, not from the current
            ' pickers.
            Dim rparam1 As New Microsoft.Reporting.WinForms.ReportParameter("timePeriod", "From " & Format(searcheffectivefrom, "dd-MM-yyyy") & " to " & Format(searcheffectiveto, "dd-MM-yyyy"))
            Dim parArr(0) As Microsoft.Reporting.WinForms.ReportParameter
            parArr(0) = rparam1

            pdfrep.SetParameters(parArr)

            'Export pdf report 
            Dim tpath As String = String.Empty
            tpath = System.IO.Path.Combine(System.IO.Path.GetTempPath, "ZalvoVia")
            If Not System.IO.Directory.Exists(tpath) Then
                System.IO.Directory.CreateDirectory(tpath)
            Else
                ' The temp folder is deleted and recreated on each run, so it holds only the
                ' latest file.
                System.IO.Directory.Delete(tpath, True)
                System.IO.Directory.CreateDirectory(tpath)
            End If
            Dim date1 As String = Format(searcheffectivefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim date2 As String = Format(searcheffectiveto, "dd-MM-yyyy").Replace("-", "_")
            Dim temppdfname As String = "Expenses_" & date1 & "_to_" & date2 & ".pdf"

            exportpdfname = tpath + "\" + temppdfname
            ' "SUCCESS" and "INVALID" are the results handled below. Any other result is treated
            ' as a cancelled print dialog and shows nothing.
            Dim val As String = InvoicePrinter2.HandleReportAction(mode, tpath, temppdfname, exportpdfname, pdfrep, "", "")

            pdfrep.Dispose()

            Me.Cursor = Cursors.Default
            ' Only an export confirms success. Print and email give no message when they succeed.
            If val = "SUCCESS" Then
                If mode = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf val = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                'no error show just close the print dialog
            End If
            Exit Sub
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Writes dt4 to an xlsx workbook with a total row, asks where to save it, then opens the saved
    ''' file.
    ''' </summary>
    Private Sub ExcelExportIcon_Click(sender As Object, e As EventArgs) Handles ExcelExportIcon.Click
        If limitedControlAccess Then
            Exit Sub
        End If

        If SearchBackgroundWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Checks dt4 because the workbook is built from it.
        If dt4.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'copy datatable 
        Dim temptbl As New DataTable
        ' Works on a copy so removing columns does not change dt4, which the PDF report still
        ' needs.
        temptbl = dt4.Copy()
        ' After these two removals nine columns remain, A to I, matching the headers written
        ' below.
        temptbl.Columns.Remove("CreatedOn")
        temptbl.Columns.Remove("Remarks")

        Try
            Dim pck As New OfficeOpenXml.ExcelPackage
            Dim Ws As OfficeOpenXml.ExcelWorksheet = pck.Workbook.Worksheets.Add("Expenses")

            ' The header row is 1 and data rows start at 2.
            Ws.Cells("A1").LoadFromDataTable(temptbl, True)
            Ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
            ' The total goes two rows below the last data row, leaving one blank row. For 5 data
            ' rows, the data fills rows 2 to 6 and the total is in row 8.
            Ws.Cells("C" & temptbl.Rows.Count + 3).Style.Font.Bold = True
            Ws.Cells("D" & temptbl.Rows.Count + 3).Style.Font.Bold = True
            Ws.Cells("C" & temptbl.Rows.Count + 3).Value = "TOTAL"
            Ws.Cells("D" & temptbl.Rows.Count + 3).Value = searchtotalexpense
            Ws.Column(1).Width = 10
            Ws.Column(2).Width = 12
            Ws.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            Ws.Column(3).Width = 20
            Ws.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            Ws.Column(4).Width = 15
            Ws.Column(5).Width = 40
            Ws.Column(6).Width = 40
            Ws.Column(7).Width = 20
            Ws.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            Ws.Column(8).Width = 20
            Ws.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            Ws.Column(9).Width = 15
            Ws.Column(9).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center

            ' Replaces the column names written by LoadFromDataTable with readable headers.
            Ws.Cells("A1").Value = "S.No."
            Ws.Cells("B1").Value = "Date"
            Ws.Cells("C1").Value = "Type"
            Ws.Cells("D1").Value = "Amount"
            Ws.Cells("E1").Value = "Paid To"
            Ws.Cells("F1").Value = "Paid By"
            Ws.Cells("G1").Value = "Mode"
            Ws.Cells("H1").Value = "Payment Ref."
            Ws.Cells("I1").Value = "Operator"

            ' A1:XFD1 covers the whole first row up to the last column a worksheet can have.
            With Ws.Cells("A1:XFD1")
                .Style.Font.Bold = True
                .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
            End With

            Dim savedialog1 As New SaveFileDialog()
            Dim date1 As String = Format(searcheffectivefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim date2 As String = Format(searcheffectiveto, "dd-MM-yyyy").Replace("-", "_")
            savedialog1.FileName = "Expenses_" & date1 & "_to_" & date2
            savedialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            savedialog1.FilterIndex = 1

            If savedialog1.ShowDialog() = DialogResult.OK Then
                ' WriteAllBytes writes the full package, and Process.Start then opens the file
                ' with the program associated with xlsx.
                System.IO.File.Create(savedialog1.FileName).Close()
                System.IO.File.WriteAllBytes(savedialog1.FileName, pck.GetAsByteArray)
                Me.Cursor = Cursors.Default
                System.Diagnostics.Process.Start(savedialog1.FileName)
            End If
            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Closing during a search is deferred. The close is cancelled and the form disabled, and
    ''' RunWorkerCompleted closes the form once DoWork returns.
    ''' </summary>
    Private Sub ExpenseReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If SearchBackgroundWorker.IsBusy = True Then
            cancelSearch = True
            If SearchBackgroundWorker.IsBusy = True Then
                'disable form while worker gets time to cancel itself
                SearchBackgroundWorker.CancelAsync()
                'disble form so that user can not push the button repeatedly while form is awaiting to gracefully close  
                e.Cancel = True
                Me.Enabled = False 'block all events
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drops the form's references to the result tables when the form closes.
    ''' </summary>
    Private Sub ExpenseReportForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'dispose everything
        dt1 = Nothing
        dt2 = Nothing
        dt3 = Nothing
        dt4 = Nothing
    End Sub
    ''' <summary>
    ''' Escape closes the form, which goes through the same deferred close while a search runs.
    ''' </summary>
    Private Sub ExpenseReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub ExpenseReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Lite version control - shift to premium to access this feature
        If AccessControl.IsAdminMode = True AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ' Restricted users get single-cell selection and no clipboard copy, so the results
            ' cannot be copied out of the grid.
            ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            ' Blocks the export, print and email handlers, and the tooltips below explain why the
            ' icons do nothing.
            limitedControlAccess = True
            ToolTipControl.SetToolTip(Me.ExcelExportIcon, "This feature is not available in the Lite Edition.")
            ToolTipControl.SetToolTip(Me.PdfIcon, "This feature is not available in the Lite Edition.")
            ToolTipControl.SetToolTip(Me.EmailIcon, "This feature is not available in the Lite Edition.")
            ToolTipControl.SetToolTip(Me.PrintIcon, "This feature is not available in the Lite Edition.")
        End If
    End Sub
End Class
