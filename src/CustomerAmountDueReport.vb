' Lists each non-deleted customer matching the search text whose account balance on a chosen date
' is negative (money to be received), with a total, a top-ten chart and that total as a percentage
' of the last 90 days of sales. RefreshReport copies the date and search text into fields and
' starts LoadWorker. Its DoWork queries the customers, fetches each balance, drops non-negative
' rows and fills dt, dtchart and dtprint. RunWorkerCompleted then binds the grid, writes the
' summary labels and draws the chart on the UI thread. The SMS links copy grid rows into dtreport
' for a second worker that sends due-amount messages. Print, PDF, email and Excel all read
' dtprint, and the Shown handler can block them with the isliteedition flag.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports OfficeOpenXml
Imports System.IO


Public Class CustomerAmountDueReport

    ''' <summary>
    ''' Each background query opens its own connection from this string, so no connection is shared
    ''' between threads.
    ''' </summary>
    Private connstring As String = BillingData.GetConnectionString()
    Private conn As New SqlCeConnection(connstring)
    ''' <summary>
    ''' The en-IN currency symbol is used only in the chart point labels; the total label uses
    ''' Defaults.CurrencySymbol instead.
    ''' </summary>
    Private ReadOnlyCurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' DoWork replaces this table on every load, off the UI thread. The grid binds to it, and both
    ''' the SMS copy and the print table read it in its DefaultView order.
    ''' </summary>
    Dim dt As New DataTable    'for datagrid
    ''' <summary>
    ''' Rebuilt with dt's columns before each SMS run and read row by row by the SMS worker.
    ''' </summary>
    Dim dtreport As New DataTable  'for sms contacts
    ''' <summary>
    ''' Holds Client and Amount columns, with at most ten rows of the largest debts stored as
    ''' positive amounts.
    ''' </summary>
    Dim dtchart As New DataTable
    ''' <summary>
    ''' Eight string columns that feed print, PDF, email and Excel; it is filled only by
    ''' PopDatagrid.
    ''' </summary>
    Dim dtprint As New DataTable  'for printing
    ''' <summary>
    ''' Set when the form is closed while LoadWorker runs, so the completion handler can finish the
    ''' close afterwards.
    ''' </summary>
    Dim userclosing As Boolean = False
    ''' <summary>
    ''' Only negative balances are added, so this is zero or below; every display negates it.
    ''' </summary>
    Dim totalamtduereceivable As Decimal = 0D
    Dim totaldueclientportion As Decimal = 0D
    Dim searchname As String = String.Empty
    ''' <summary>
    ''' Gate for PopDatagrid: DoWork and the grid's Sorted event set it, and PopDatagrid clears it
    ''' once dtprint is rebuilt.
    ''' </summary>
    Dim notifyenable As Boolean = False
    ''' <summary>
    ''' Captured on the UI thread in RefreshReport because the worker must not read AsOnDatePicker
    ''' itself.
    ''' </summary>
    Dim date_till As DateTime
    ''' <summary>
    ''' Both SMS gates are read once, when the form is created, so later changes on the dashboard
    ''' are not seen by this form.
    ''' </summary>
    Dim global_allow_print_sale_thermal As Boolean = My.Forms.DashboardForm.SmsEnabled
    Dim global_msg_tran_sms As Boolean = DashboardForm.IsLicensed
    Dim isliteedition As Boolean = False
    ''' <summary>
    ''' The SMS worker writes this count and its completion handler reports it.
    ''' </summary>
    Dim totalsmscnt As Integer = 0
    Dim SMSBackgroundWorker1 As New ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Either "ALL" or "SELECTED", set by the link that was clicked before
    ''' ConvertGridToDatatableForContacts runs.
    ''' </summary>
    Dim SMSTypeFlag As String = "ALL"
    Dim dtreportdsn As New DataTable
    Dim saveaspdfpathfilename As String = String.Empty

    Private Sub frmreportclientamtdue_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        'set form icon
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)


        ' The view right is checked before anything else. Without it the form closes straight
        ' away.
        If UserRights.IsAllowed("customer_amount_due_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ' The as-on date starts as today with the time part removed.
        AsOnDatePicker.Value = Now.Date
        SearchTextBox.Focus()

    End Sub
    Private Sub frmreportclientamtdue_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In admin mode, a missing "report.export" role turns on the lite limits. The grid allows
        ' only single-cell selection with clipboard copy off, and the flag makes the export,
        ' print, email and Excel handlers exit at once.
        If AccessControl.IsAdminMode = True Then
            'free edition limitations
            If AccessControl.IsRoleValid("report.export") = False Then
                ReceivableGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ReceivableGrid.MultiSelect = False
                ReceivableGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                isliteedition = True
                HintTooltip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                HintTooltip.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                HintTooltip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HintTooltip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If

        End If
        ' These add the columns of dtchart and dtprint, so they must run before the first
        ' RefreshReport, because DoWork adds rows to both tables by position. Shown fires only the
        ' first time the form is displayed, so the columns are not added twice.
        CreateDatatableForContacts() 'to create table for top 10 chart
        build_Table() 'for printing purpose
        RefreshReport()
    End Sub

    Private Sub CreateDatatableForContacts()
        dtchart.Columns.Add("Client", GetType(String))
        dtchart.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub build_Table()
        dtprint.Columns.Add("Col1", GetType(String))
        dtprint.Columns.Add("Col2", GetType(String))
        dtprint.Columns.Add("Col3", GetType(String))
        dtprint.Columns.Add("Col4", GetType(String))
        dtprint.Columns.Add("Col5", GetType(String))
        dtprint.Columns.Add("Col6", GetType(String))
        dtprint.Columns.Add("Col7", GetType(String))
        dtprint.Columns.Add("Col8", GetType(String))
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RefreshReport()
    End Sub

    Friend Sub RefreshReport()
        ' Only one load runs at a time; a second request while busy shows a message and is not
        ' queued.
        If LoadWorker.IsBusy <> True Then
            'take the date value
            date_till = AsOnDatePicker.Value.Date
            ReceivableGroup.Text = "Amount receivable from customers as on " & Format(date_till, "dd-MM-yyyy")

            'show loading image until it is fetched
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ReceivableGrid.Visible = False
            ' The text is trimmed. An empty search becomes "%%", which matches every non-null
            ' value in the three searched columns.
            searchname = Trim(SearchTextBox.Text)
            LoadWorker.RunWorkerAsync() 'Starts the background thread
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    Private Sub backgroundload_dowork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        ' One parameter is matched with LIKE against name, mobile number and address, and the
        ' newest customers (highest Id) come first.
        Dim sql As String = "SELECT FullName, City, MobileNo, Address, ClientId from ClientRegister WHERE Deleted = 0 and (FullName like @SearchKeyword OR MobileNo like @SearchKeyword OR Address like @SearchKeyword) Order By Id Desc"
        Using conn2 As New SqlCeConnection(connstring)
            Using cmd As New SqlCeCommand(sql, conn2)
                cmd.Parameters.AddWithValue("SearchKeyword", "%" & searchname & "%")
                Using da = New SqlCeDataAdapter(cmd)
                    dt = New DataTable
                    da.Fill(dt)
                End Using
            End Using
        End Using
        ' Adding Balance after the fill gives dt the column order FullName, City, MobileNo,
        ' Address, ClientId, Balance. The positional Rows.Add calls into dtreport rely on that
        ' order.
        dt.Columns.Add("Balance", GetType(Decimal))

        'get client acc balance
        Dim acctotal As Decimal = 0D
        Dim i As Integer = 0
        totalamtduereceivable = 0D

        'for each client, calculate total accounts balance receivable
        For Each row1 As DataRow In dt.Rows
            ' i moves in step with the For Each, so dt.Rows(i) is row1. For balances -500, 200 and
            ' -1000 the receivable total becomes -1500, and only the two negative rows survive the
            ' filter below.
            acctotal = BillingData.GetAccountBalance(row1("ClientId").ToString, "CLIENT", date_till)
            dt.Rows(i)("Balance") = acctotal

            'calc receivables wrt total
            If acctotal < 0 Then
                totalamtduereceivable += acctotal
            End If

            'row end
            i += 1
        Next

        ' Rows with Balance zero or above are removed next, and AcceptChanges commits any pending
        ' deletions so later walks over dt.Rows see only the kept receivable rows.
        i = 0

        'remove positive balance
        AppUtilities.DeleteFilteredRows(dt, "Balance >= 0")

        'accept changes
        dt.AcceptChanges()

        'load data for top 10 accs
        dtchart.Clear()
        Dim dtchart2 As New DataTable
        ' The chart works on a copy so that its sort does not change dt's view order, which the
        ' grid and dtprint follow.
        dtchart2 = dt.Copy

        ' Ascending order puts the most negative balance, the biggest debt, first. For balances
        ' -200, -5000 and -800 the chart takes 5000, 800 and 200 in that order.
        dtchart2.DefaultView.Sort = "Balance ASC"
        dtchart2 = dtchart2.DefaultView.ToTable
        Dim j As Integer = 1
        For Each row As DataRow In dtchart2.Rows
            If j > 10 Then Exit For
            ' Balances are negated so the chart stores debts as positive amounts.
            dtchart.Rows.Add(row("FullName").ToString, CDec(row("Balance")) * -1)
            j += 1
        Next

        Dim totalsaleuptolast90days As Decimal = 0D
        totaldueclientportion = 0D
        ' Sums SubTotalAmount of non-deleted invoices dated in the 90 days up to the as-on date.
        Dim q As String = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        Using conn As New SqlCeConnection(connstring)
            Using cmd = New SqlCeCommand(q, conn)
                ' The window starts 90 days before the as-on date at midnight and ends at
                ' date_till itself.
                cmd.Parameters.AddWithValue("FromDate", AppUtilities.AddDaysTo(date_till, -90).Date)
                cmd.Parameters.AddWithValue("ToDate", date_till)
                conn.Open()

                Using reader1 As SqlCeDataReader = cmd.ExecuteReader()
                    ' SUM over no rows still returns one row holding NULL, so the DBNull check
                    ' leaves the total at zero.
                    If reader1.Read Then
                        If reader1("Expr1") IsNot DBNull.Value Then
                            totalsaleuptolast90days = Val(reader1("Expr1"))
                        End If
                    Else
                        totalsaleuptolast90days = 0D
                        reader1.Close()
                    End If
                End Using
            End Using
        End Using

        'calculate percentage of clients portion
        If totalsaleuptolast90days > 0D Then
            ' The receivable total is negated, so the result is zero or positive. For
            ' example, -25,000 owed against 1,00,000 of sales gives 25.00.
            totaldueclientportion = Math.Round((((totalamtduereceivable * -1D) / totalsaleuptolast90days) * 100D), 2)
        Else
            ' With no sales in the window the ratio is reported as zero rather than divided by
            ' zero.
            totaldueclientportion = 0D
        End If

        'fill print table
        notifyenable = True
        ' notifyenable was set just above so that PopDatagrid rebuilds dtprint. That method
        ' touches only DataTables and no controls, which lets it run here on the worker thread.
        PopDatagrid()
    End Sub

    Private Sub backgroundLoadGrid_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' Closing was cancelled while the worker ran. Closing now passes FormClosing, because the
        ' worker is no longer busy.
        If userclosing = True Then
            Me.Close()
            userclosing = False
            Exit Sub
        End If
        'hide loadimage 
        LoadingImage.Visible = False

        'show or hide no records image
        If dt.Select("", "", DataViewRowState.CurrentRows).Count() <= 0 Then
            ' A count of current rows that is zero hides the grid and both SMS links and shows the
            ' no-records image.
            NoRecordsImage.Visible = True
            ReceivableGrid.Visible = False
            SmsAllLink.Visible = False
            SmsSelectedLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            ReceivableGrid.Visible = True
            SmsAllLink.Visible = True
            SmsSelectedLink.Visible = True
        End If

        'net total column
        ReceivableGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ReceivableGrid.RowTemplate.Height = 35 'increase row height

        ' DoWork built a new table, so the grid is rebound here on the UI thread after every load.
        ReceivableGrid.DataSource = dt

        ReceivableGrid.ClearSelection()

        'show total values of acc wise
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & (totalamtduereceivable * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        ' Above 20 percent is shown in red, above zero up to 20 in green, and exactly zero in
        ' green with an empty second line. For example 20.00 stays green and 20.01 turns red.
        If totaldueclientportion > 0D Then
            If totaldueclientportion > 20D Then
                QuickInfoLabel1.Text = "Amount receivables are " & totaldueclientportion & "% of total sale in the last 90 days period"
                QuickInfoLabel1.ForeColor = Color.Red
                QuickInfoLabel2.Text = "Attention!! Try to reduce amount receivables otherwise it may leads to cash flow issue."
                QuickInfoLabel2.ForeColor = Color.Red
            Else
                QuickInfoLabel1.Text = "Amount receivables are " & totaldueclientportion & "% of total sale in the last 90 days period"
                QuickInfoLabel1.ForeColor = Color.Green
                QuickInfoLabel2.Text = "Good!! Your amount receivables are in safe limit and try to maintain this ratio."
                QuickInfoLabel2.ForeColor = Color.Green
            End If

        ElseIf totaldueclientportion = 0D Then
            QuickInfoLabel1.Text = "Amount receivables are " & totaldueclientportion & "% of total sale in the last 90 days period"
            QuickInfoLabel1.ForeColor = Color.Green
            QuickInfoLabel2.Text = ""
            QuickInfoLabel2.ForeColor = Color.Red
        Else
            QuickInfoLabel1.Text = "Amount receivables are " & totaldueclientportion & "% of total sale in the last 90 days period"
            QuickInfoLabel1.ForeColor = Color.Red
            QuickInfoLabel2.Text = "Urgent!! Try to reduce amount receivables otherwise it may leads to cash flow issue."
            QuickInfoLabel2.ForeColor = Color.Red
        End If

        ' The chart is drawn only after dtchart has been refilled by the worker.
        build_chart()

    End Sub

    ''' <summary>
    ''' Strips gridlines, axis lines, labels and ticks, then always plots ten bars, padding with
    ''' empty zero-amount rows when there are fewer than ten debtors.
    ''' </summary>
    Private Sub build_chart()

        'hide axis of the chart
        ClientsChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        ClientsChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        ClientsChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ClientsChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        ClientsChart.ChartAreas(0).AxisX.LineWidth = 0
        ClientsChart.ChartAreas(0).AxisY.LineWidth = 0
        ClientsChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        ClientsChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        ClientsChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        ClientsChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        ClientsChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        ClientsChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        ClientsChart.Series("Series1").Points.Clear()


        Dim dtchart1 As New DataTable
        ' dtchart1 refers to the same DataTable as dtchart, so the padding rows below are added to
        ' dtchart too. The next DoWork clears them with dtchart.Clear.
        dtchart1 = dtchart

        Dim i As Integer = 0
        Dim totalcnt As Integer = dtchart1.Rows.Count

        ' With no debtors at all, the chart is hidden and no padding happens.
        If totalcnt <= 0 Then
            ClientsChart.Visible = False
            Exit Sub
        End If
        ClientsChart.Visible = True

        Dim remcount As Integer = 10 - totalcnt

        ' With 4 debtors, 6 rows of ("", 0) are added. After the ascending sort those zero rows
        ' come first and the real debts follow, the largest being the last point.
        If totalcnt < 10 Then
            Do Until totalcnt = 10
                dtchart1.Rows.Add("", 0)
                totalcnt += 1
            Loop
        End If

        dtchart1.DefaultView.Sort = "Amount ASC"
        dtchart1 = dtchart1.DefaultView.ToTable
        Dim j As Integer = 0
        For Each row As DataRow In dtchart1.Rows
            If j > 10 Then Exit For
            ' Points were cleared above and one point is added per row, so Points(i) is always the
            ' point just added.
            ClientsChart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
            ClientsChart.Series("Series1").YValueMembers = Val(row("Amount"))
            ' Padding rows get no label. Names longer than 25 characters are cut to 25 and
            ' followed by "...", and the amount is shown with en-IN grouping.
            If row("Client").ToString <> "" Then
                If row("Client").ToString.Length > 25 Then
                    ClientsChart.Series("Series1").Points(i).Label = row("Client").ToString.Substring(0, 25) & "... : " & ReadOnlyCurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Else
                    ClientsChart.Series("Series1").Points(i).Label = row("Client").ToString & " : " & ReadOnlyCurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If
            i += 1
            j += 1
        Next

        ' Recomputes the axis ranges for the new set of points.
        ClientsChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' A close during a load is cancelled and the form disabled. RunWorkerCompleted sees
    ''' userclosing and closes it once the worker ends.
    ''' </summary>
    Private Sub frmreportclientinactivity_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadWorker.IsBusy = True Then
            userclosing = True
            If LoadWorker.IsBusy = True Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub Report_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the same FormClosing path, so it too waits for a running load.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ReceivableGrid.CellFormatting
        ' The Balance is read from dt.DefaultView at the same index. That matches the grid row
        ' because the grid is bound to dt and its sorting reorders that view. Negative balances
        ' colour column 6 red, others green.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1 Then
            If CDec(Val(dt.DefaultView.Item(e.RowIndex).Item("Balance").ToString)) < 0D Then
                ReceivableGrid.Rows(e.RowIndex).Cells(6).Style.ForeColor = Color.Red
            Else
                ReceivableGrid.Rows(e.RowIndex).Cells(6).Style.ForeColor = Color.Green
            End If
        End If
    End Sub

    Private Sub btnsms_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SmsAllLink.LinkClicked
        ' Both links check the SMS right before setting the flag, and
        ' ConvertGridToDatatableForContacts checks it again.
        If UserRights.IsAllowed("global_allow_sms", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        SMSTypeFlag = "ALL"
        ConvertGridToDatatableForContacts()
    End Sub

    Private Sub btnselectedsms_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SmsSelectedLink.LinkClicked
        If UserRights.IsAllowed("global_allow_sms", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        SMSTypeFlag = "SELECTED"
        ConvertGridToDatatableForContacts()
    End Sub

    Private Sub ConvertGridToDatatableForContacts()
        ' For any vendor code other than "HITECH", the SMS feature must be both enabled and
        ' licensed on the dashboard; "HITECH" skips both checks here.
        If Defaults.VendorCode <> "HITECH" Then
            If My.Forms.DashboardForm.SmsEnabled = False Then
                MessageBox.Show("SMS Feature Not Available!!" & Environment.NewLine & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If DashboardForm.IsLicensed = False Then
                MessageBox.Show("SMS Feature Not Active!!" & Environment.NewLine & Environment.NewLine & "You need to activate this feature in SMS Management.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        If UserRights.IsAllowed("global_allow_sms", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Without an internet connection the method returns without a message.
        If AppUtilities.IsInternetAvailable = False Then Exit Sub

        'store record and fire sms thread
        ReceivableGrid.CurrentCell = ReceivableGrid.Rows(ReceivableGrid.CurrentCell.RowIndex).Cells(1)
        ReceivableGrid.ClearSelection()

        Dim counter As Integer = 0
        Dim SupName As String = String.Empty
        Dim bcity As String = String.Empty
        Dim bsmsno As String = String.Empty
        Dim bclientid As String = String.Empty
        Dim amtdue As Decimal = 0D

        Dim dtgrid As New DataTable
        ' Grid row n is paired with row n of this view snapshot through counter, which relies on
        ' the grid showing dt.DefaultView in the same order.
        dtgrid = dt.DefaultView.ToTable

        dtreport = New DataTable
        ' Clone copies dt's columns but no rows, so the Rows.Add values below follow dt's column
        ' order.
        dtreport = dt.Clone
        For Each row1 As DataGridViewRow In ReceivableGrid.Rows
            SupName = String.Empty : bcity = String.Empty : bsmsno = String.Empty : bclientid = String.Empty : amtdue = 0D
            'filter according to the sms type flag
            If SMSTypeFlag = "SELECTED" Then
                If Convert.ToBoolean(row1.Cells(0).Value) = True Then
                    If dtgrid.Rows(counter)("FullName") IsNot System.DBNull.Value Then SupName = dtgrid.Rows(counter)("FullName").ToString
                    If dtgrid.Rows(counter)("City") IsNot System.DBNull.Value Then bcity = dtgrid.Rows(counter)("City").ToString
                    If dtgrid.Rows(counter)("MobileNo") IsNot System.DBNull.Value Then bsmsno = dtgrid.Rows(counter)("MobileNo").ToString
                    If dtgrid.Rows(counter)("ClientId") IsNot System.DBNull.Value Then bclientid = dtgrid.Rows(counter)("ClientId").ToString
                    If dtgrid.Rows(counter)("Balance") IsNot System.DBNull.Value Then amtdue = dtgrid.Rows(counter)("Balance").ToString

                    ' Address is left empty because the SMS worker does not use it.
                    dtreport.Rows.Add(SupName, bcity, bsmsno, "", bclientid, amtdue)
                End If
            Else
                If dtgrid.Rows(counter)("FullName") IsNot System.DBNull.Value Then SupName = dtgrid.Rows(counter)("FullName").ToString
                If dtgrid.Rows(counter)("City") IsNot System.DBNull.Value Then bcity = dtgrid.Rows(counter)("City").ToString
                If dtgrid.Rows(counter)("MobileNo") IsNot System.DBNull.Value Then bsmsno = dtgrid.Rows(counter)("MobileNo").ToString
                If dtgrid.Rows(counter)("ClientId") IsNot System.DBNull.Value Then bclientid = dtgrid.Rows(counter)("ClientId").ToString
                If dtgrid.Rows(counter)("Balance") IsNot System.DBNull.Value Then amtdue = dtgrid.Rows(counter)("Balance").ToString

                dtreport.Rows.Add(SupName, bcity, bsmsno, "", bclientid, amtdue)

            End If
            counter += 1
        Next

        'fire the sms thrd
        RemoveHandler SMSBackgroundWorker1.DoWork, AddressOf SMSBackgroundWorker_DoWork
        RemoveHandler SMSBackgroundWorker1.RunWorkerCompleted, AddressOf SMSbackgroundWorker_RunWorkerCompleted
        AddHandler SMSBackgroundWorker1.DoWork, AddressOf SMSBackgroundWorker_DoWork
        AddHandler SMSBackgroundWorker1.RunWorkerCompleted, AddressOf SMSbackgroundWorker_RunWorkerCompleted

        ' If a previous SMS run is still busy, this click does nothing and shows no message.
        If SMSBackgroundWorker1.IsBusy = False Then
            SMSBackgroundWorker1.RunWorkerAsync()

            ' SmsAllLink stays disabled until the SMS completion handler re-enables it.
            LoadingImage.Visible = True
            WaitLabel.Visible = True
            SmsAllLink.Enabled = False
        End If

    End Sub

    Private Sub SMSBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Internet access is checked again on the worker. On failure nothing is sent and the
        ' completion handler reports zero.
        If AppUtilities.IsInternetAvailable = False Then Exit Sub
        totalsmscnt = 0
        Dim amt As Decimal = 0D
        Dim bamtdue As String = String.Empty
        Dim datetoday As String = String.Empty
        ' The message date is today's date, not the report's as-on date.
        datetoday = Format(Now, "dd-MM-yyyy")

        If dtreport.Select("", "", DataViewRowState.CurrentRows).Count() > 0 Then
            For Each row5 As DataRow In dtreport.Rows
                ' Both branches send the same message. "HITECH" needs
                ' global_allow_print_sale_thermal, and any other vendor code needs
                ' global_msg_tran_sms.
                If Defaults.VendorCode = "HITECH" And global_allow_print_sale_thermal = True Then
                    ' A number must be non-empty, its Val must be at least 6000000000, and it must
                    ' pass IsValidMobileNumber. VB's And evaluates both sides, and Val("") is 0,
                    ' so empty text simply fails.
                    If row5("MobileNo").ToString <> "" And Val(row5("MobileNo").ToString) >= 6000000000 Then
                        If AppUtilities.IsValidMobileNumber(row5("MobileNo").ToString) = True Then
                            ' A balance of -1500 gives amt 1500 and the text "Rs " &
                            ' FormatAmount(1500) & "/-". Only positive amounts are sent, and each
                            ' send adds one to totalsmscnt.
                            amt = CDec(row5("Balance")) * -1
                            bamtdue = "Rs " & AppUtilities.FormatAmount(amt) & "/-"
                            If amt > 0D Then
                                Call SmsService.ProcessSmsEvent(Defaults.VendorCode, "Amount Due", row5("MobileNo").ToString, row5("FullName").ToString, bamtdue, datetoday, "CLIENT", row5("ClientId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                                totalsmscnt += 1
                            End If
                        End If
                    End If
                ElseIf global_msg_tran_sms = True Then
                    If row5("MobileNo").ToString <> "" And Val(row5("MobileNo").ToString) >= 6000000000 Then
                        If AppUtilities.IsValidMobileNumber(row5("MobileNo").ToString) = True Then
                            amt = CDec(row5("Balance")) * -1
                            bamtdue = "Rs " & AppUtilities.FormatAmount(amt) & "/-"
                            If amt > 0D Then
                                Call SmsService.ProcessSmsEvent(Defaults.VendorCode, "Amount Due", row5("MobileNo").ToString, row5("FullName").ToString, bamtdue, datetoday, "CLIENT", row5("ClientId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                                totalsmscnt += 1
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub SMSbackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        LoadingImage.Visible = False
        WaitLabel.Visible = False
        SmsAllLink.Enabled = True
        ' Any count above zero is reported as sent; zero shows the alert instead.
        If totalsmscnt > 0 Then
            MessageBox.Show(String.Format("'{0}' SMS Sent Successfully!!", totalsmscnt.ToString), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(String.Format("Oops!! No SMS Sent. Try Again.", totalsmscnt.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        ' Lite mode exits silently. The confirmation defaults to No, and any answer other than No
        ' proceeds.
        If isliteedition = True Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo,
                                      MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            PrintOrSavePDFZalvoVia("EXPORT")
        End If
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If isliteedition = True Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo,
                                      MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            PrintOrSavePDFZalvoVia("PRINT")
        End If
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If isliteedition = True Then Exit Sub

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            PrintOrSavePDFZalvoVia("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' Builds a local report from the print header data and dtprint, and hands it to
    ''' InvoicePrinter2.HandleReportAction with the action flag "EXPORT", "PRINT" or "EMAIL".
    ''' </summary>
    Private Sub PrintOrSavePDFZalvoVia(flagprintemailexport As String)

        'check whether data is available for print and export
        If dtprint.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim dtreportname = String.Empty
        'get header info for print
        dtreportdsn = BillingData.GetHeaderPrintData("")

        'set wait to the cursor
        Me.Cursor = Cursors.WaitCursor

        'printing report
        Dim newreport As New Microsoft.Reporting.WinForms.LocalReport
        Try
            ' "DataSet1" carries the header data and "DataSet2" the report rows. These names must
            ' match the datasets defined in the embedded report definition.
            newreport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dtreportdsn))
            newreport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", dtprint))
            newreport.ReportEmbeddedResource = "ZalvoVia.rptclientamountdue.rdlc"

            'Export to pdf format
            Dim tmpfolder = String.Empty
            ' The temp subfolder is deleted and recreated on every run, so any earlier file there
            ' is removed before the new PDF is written.
            tmpfolder = Path.Combine(Path.GetTempPath, "ZalvoVia")

            'create a temporary folder in temp path, if does not exists
            If Directory.Exists(tmpfolder) = False Then
                Directory.CreateDirectory(tmpfolder)
            Else
                'delete existing items of folder
                Directory.Delete(tmpfolder, True)
                Directory.CreateDirectory(tmpfolder)
            End If

            Dim bpdffilename = String.Empty
            bpdffilename = "Customer_Receivables.pdf"

            ' The full path is also kept in saveaspdfpathfilename and passed to the handler
            ' alongside the folder and file name.
            saveaspdfpathfilename = tmpfolder & "\" & bpdffilename

            'call function to export in pdf
            Dim retmessage = InvoicePrinter2.HandleReportAction(flagprintemailexport, tmpfolder, bpdffilename, saveaspdfpathfilename, newreport, "", "")

            'dispose report
            newreport.Dispose()

            'set the cursor back to default
            Me.Cursor = Cursors.Default

            ' Only an "EXPORT" success shows a message. "INVALID" shows an error, and any other
            ' return value shows nothing.
            If retmessage = "SUCCESS" Then
                If flagprintemailexport = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf retmessage = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            'set the cursor back to default
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Exports dtprint to an .xlsx chosen by the user and then opens it. Lite mode and an empty
    ''' print table both stop it first.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If isliteedition = True Then Exit Sub
        If dtprint.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            Try
                'import data
                Using Office As ExcelPackage = New ExcelPackage
                Dim ws As ExcelWorksheet = Office.Workbook.Worksheets.Add("Customer Receivables")
                ' With headers on, row 1 first gets the names Col1 to Col8, which are overwritten
                ' below. The balance column holds en-IN formatted text, so Excel receives strings,
                ' not numbers.
                ws.Cells("A1").LoadFromDataTable(dtprint, True)

                'set default font
                ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                'col 1
                ws.Column(1).Width = 15
                ' Widths and alignments are set only for columns 1 to 6; the two empty trailing
                ' columns keep the defaults.
                ws.Column(1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left

                'col 2
                ws.Column(2).Width = 40
                ws.Column(2).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left

                'col 3
                ws.Column(3).Width = 40
                ws.Column(3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center

                'col 4
                ws.Column(4).Width = 20
                ws.Column(4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center

                'col 5
                ws.Column(5).Width = 20
                ws.Column(5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left

                'col 6
                ws.Column(6).Width = 20
                ws.Column(6).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Right

                'A1 Column Name
                ws.Cells("A1").Value = "SNo."
                'B1 Column Name
                ws.Cells("B1").Value = "Customer"
                'C1 Column Name
                ws.Cells("C1").Value = "Address"
                'D1 Column Name
                ws.Cells("D1").Value = "City"
                'E1 Column Name
                ws.Cells("E1").Value = "Contact No."
                'F1 Column Name
                ws.Cells("F1").Value = "Balance Due"
                'G1 Column Name
                ws.Cells("G1").Value = ""
                'H1 Column Name
                ws.Cells("H1").Value = ""

                ' A1:XFD1 spans the whole first row up to Excel's last column, so the header style
                ' reaches past the eight used columns.
                With ws.Cells("A1:XFD1")
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With

                'set save file dialog
                Dim saveFileDialog1 As New SaveFileDialog
                saveFileDialog1.FileName = "Customer_Receivables"
                saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFileDialog1.FilterIndex = 1
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    ' The file is created and closed first; WriteAllBytes then replaces its
                    ' contents with the package bytes, and Process.Start opens it in the program
                    ' associated with .xlsx.
                    System.IO.File.Create(saveFileDialog1.FileName).Close()
                    'send the stream to target file
                    File.WriteAllBytes(saveFileDialog1.FileName, Office.GetAsByteArray())

                    'set the cursor back to default
                    Me.Cursor = Cursors.Default
                    'open file
                    Process.Start(saveFileDialog1.FileName)
                End If
                'set the cursor back to default
                Me.Cursor = Cursors.Default
                End Using
            Catch ex As Exception
                'set the cursor back to default
                Me.Cursor = Cursors.Default
                ' Every failure, including a locked target file, ends here with the generic
                ' message.
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            'set the cursor back to default
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same path as the search button.
    ''' </summary>
    Private Sub txtname_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SearchTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dtprint from dt's current view order, numbering rows from 1. Values are added as
    ''' SNo, name, address, city, mobile and balance, matching the Excel headers. A balance of
    ''' -150000 is stored as "-1,50,000.00", keeping its minus sign.
    ''' </summary>
    Private Sub PopDatagrid()

        ' Runs only after DoWork or a grid sort has set the flag, and clears it when done.
        If notifyenable = False Then Exit Sub

        'create datatable to print
        Dim col1 As String = String.Empty
        Dim col2 As String = String.Empty
        Dim col3 As String = String.Empty
        Dim col4 As String = String.Empty
        Dim col5 As String = String.Empty
        Dim col6 As String = String.Empty

        dtprint.Clear()

        Dim counter = 1
        For Each row2 As DataRow In dt.DefaultView.ToTable.Rows
            col1 = counter
            col2 = row2("FullName").ToString
            col3 = row2("MobileNo").ToString
            col4 = row2("City").ToString
            col5 = Val(CDec(row2("Balance"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            col6 = row2("Address").ToString

            dtprint.Rows.Add(col1, col2, col6, col4, col3, col5, String.Empty, String.Empty)
            counter += 1
        Next

        'notify performed
        notifyenable = False
    End Sub

    ''' <summary>
    ''' Sorting only raises the flag; dtprint keeps its old order until PopDatagrid runs again.
    ''' </summary>
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles ReceivableGrid.Sorted
        notifyenable = True
    End Sub

End Class
