' Builds an aging report of unpaid client sale invoices, splitting each client's outstanding
' balance into current, 1-30, 31-60, 61-90 and over-90-day buckets counted back from a chosen
' start date, by invoice date or by due date. A search copies the keyword and start date from the
' controls, then a BackgroundWorker loads clients, invoices and invoice-linked payments from the
' SQL Server Compact database, nets payments off each invoice and sums the buckets with
' DataTable.Compute. The worker fills shared tables: agingTable for the grid, topClientsTable for
' a chart of up to ten largest totals, and dtexport as string rows for PDF, print, email and Excel
' output. The completion handler binds the grid, shows the ratio of dues to recent sales and draws
' the chart. Clicking a positive amount opens a detail form for that client and bucket.
Imports System.Threading
Imports System.IO
Imports System.ComponentModel
Imports System.Globalization
Imports System.Data.SqlServerCe

Public Class SaleAgingReportForm

    'Common Settings Started Here
    Dim ConString As String = BillingData.GetConnectionString()
    Dim ConObj As SqlCeConnection = New SqlCeConnection(ConString)
    Dim CurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    'Common Settings Ended Here

    Dim agingTable As New DataTable
    ''' <summary>
    ''' Client name and total pairs for the chart, refilled by DoWork with at most ten rows and then
    ''' padded to ten by ShowResult.
    ''' </summary>
    Dim topClientsTable As New DataTable
    ''' <summary>
    ''' Eight string columns of formatted rows fed to the PDF report and the Excel sheet;
    ''' ComputeSearch rebuilds it from agingTable.
    ''' </summary>
    Dim dtexport As New DataTable

    ''' <summary>
    ''' Set when the user closes the form during a search, so the completion handler can finish the
    ''' close that FormClosing put off.
    ''' </summary>
    Dim CloseForm As Boolean = False

    ''' <summary>
    ''' Sum of every bucket for every client found, taken before clients with a total of zero or
    ''' less are filtered out; shown in TotalLabel and used as the ratio's numerator.
    ''' </summary>
    Dim totalamount As Decimal = 0.0
    ''' <summary>
    ''' Percentage of dues against the last 30 days of sales, rounded to two places; its sign and
    ''' size choose the colour and note in the summary.
    ''' </summary>
    Dim duecomparebasedofcurrent As Decimal = 0.0
    ''' <summary>
    ''' keyname and datefrom are copied from the controls by RefreshReport so the worker thread
    ''' never reads a control.
    ''' </summary>
    Dim keyname As String = String.Empty
    Dim datefrom As Date
    ''' <summary>
    ''' Marks dtexport as out of date; set after each search and each grid sort, cleared once
    ''' ComputeSearch has rebuilt the rows.
    ''' </summary>
    Dim IsSearchRequired As Boolean = False
    ''' <summary>
    ''' The selected aging type; "Unpaid" buckets invoices by TranDate, any other value by DueDate.
    ''' </summary>
    Dim dueperiodname As String = String.Empty
    ''' <summary>
    ''' Bucket boundaries kept from the last search for the drill-down: firsts is one day before the
    ''' start date, seconds 30 days, thirds 31, fourths 60, fifths 61 and sixths 90 days before it.
    ''' </summary>
    Dim firsts As Date
    Dim seconds As Date
    Dim thirds As Date
    Dim fourths As Date
    Dim fifths As Date
    Dim sixths As Date
    ''' <summary>
    ''' True when export rights are missing; the print, PDF, email and Excel handlers then return
    ''' without doing anything.
    ''' </summary>
    Dim isNoAccess As Boolean = False
    ''' <summary>
    ''' Header data from BillingData.GetHeaderPrintData, passed to the report as DataSet1.
    ''' </summary>
    Dim dtTotal As DataTable = New DataTable
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SaleAgingReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When IsAdminMode is true the form closes before the icon, the permission check or the
        ' combo are set up.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        'Set the ICON for forms
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)

        ''Check Permission
        If Not UserRights.IsAllowed("sale_ageing_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        SearchTextBox.Focus()
        ' Selecting index 0 raises SelectedIndexChanged, which sets dueperiodname before Shown
        ' starts the first search.
        AgingTypeCombo.SelectedIndex = 0
    End Sub

    Private Sub SaleAgingReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Without the export role, grid selection and copying are limited and isNoAccess is set,
        ' so the output buttons do nothing.
        If AccessControl.IsAdminMode Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ReportGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ReportGrid.MultiSelect = False
                ReportGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                isNoAccess = True
                HintToolTip.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(PdfExportButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If

        ''Add Columns in UI Datatable
        AddColumns()
        AddColumnsdtexport()
        ''Perform Search
        RefreshReport()
    End Sub

    ''Add Columns in export Datatable
    Private Sub AddColumnsdtexport()
        dtexport.Columns.Add("Col1", GetType(String))
        dtexport.Columns.Add("Col2", GetType(String))
        dtexport.Columns.Add("Col3", GetType(String))
        dtexport.Columns.Add("Col4", GetType(String))
        dtexport.Columns.Add("Col5", GetType(String))
        dtexport.Columns.Add("Col6", GetType(String))
        dtexport.Columns.Add("Col7", GetType(String))
        dtexport.Columns.Add("Col8", GetType(String))
    End Sub

    ''Add Columns in UI Datatable
    Private Sub AddColumns()
        topClientsTable.Columns.Add("Client", GetType(String))
        topClientsTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    '' Perform Search On Thread
    Friend Sub RefreshReport()
        ' A second search while one runs is refused, since the worker fills the same shared
        ' tables.
        If ReportWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ReportGrid.Visible = False

            ' The keyword is trimmed, so leading or trailing spaces do not affect the LIKE match.
            keyname = Trim(SearchTextBox.Text)
            datefrom = StartDatePicker.Value
            ReportWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ReportWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ReportWorker.DoWork
        Dim qrystr As String = String.Empty
        ' Lists each client with at least one unpaid, visible, non-deleted invoice, once per
        ' client and in FullName order; this order is what the grid shows.
        qrystr = "SELECT distinct C.ClientId, C.FullName from ClientRegister C, SaleInvoices S WHERE S.AccountType = 'CLIENT' and S.AccountId = C.ClientId and S.Deleted = 0 and C.Deleted = 0 and (C.FullName like @SearchKeyword OR C.MobileNo like @SearchKeyword OR C.Address like @SearchKeyword) and NOT S.Status = 'PAID' and S.ShowStatus = 1 Order By C.FullName ASC"
        Using ConObj = New SqlCeConnection(ConString),
            CMDObj = New SqlCeCommand(qrystr, ConObj)
            ' The keyword is wrapped in % on both sides, so an empty search box gives "%%", which
            ' matches any non-null name, mobile number or address.
            CMDObj.Parameters.AddWithValue("SearchKeyword", "%" + keyname + "%")
            Using DataAdapterObj = New SqlCeDataAdapter(CMDObj)
                agingTable = New DataTable
                DataAdapterObj.Fill(agingTable)
            End Using
        End Using

        ' The bucket columns start empty on the fetched rows and are filled for every client in
        ' the loop below.
        agingTable.Columns.Add("StartBalance", GetType(Decimal))
        agingTable.Columns.Add("30Balance", GetType(Decimal))
        agingTable.Columns.Add("60Balance", GetType(Decimal))
        agingTable.Columns.Add("90Balance", GetType(Decimal))
        agingTable.Columns.Add("90+Balance", GetType(Decimal))
        agingTable.Columns.Add("Total", GetType(Decimal))

        Dim daSaleInvoices As New DataTable

        ' Only the date column used by the chosen mode is loaded, so the later Compute filters
        ' must name TranDate in "Unpaid" mode and DueDate otherwise.
        If dueperiodname = "Unpaid" Then
            qrystr = "Select TotalAmount, AccountId, TranDate, Id from SaleInvoices where AccountType = 'CLIENT' and TranDate <= @FromDate and NOT Status = 'PAID' and ShowStatus = 1 and Deleted = 0"
        Else
            qrystr = "Select TotalAmount, AccountId, DueDate, Id from SaleInvoices where AccountType = 'CLIENT' and DueDate <= @FromDate and NOT Status = 'PAID' and ShowStatus = 1 and Deleted = 0"
        End If

        Using ConObj = New SqlCeConnection(ConString),
            CMDObj = New SqlCeCommand(qrystr, ConObj)
            CMDObj.Parameters.AddWithValue("FromDate", datefrom)
            Using DataAdapterObj = New SqlCeDataAdapter(CMDObj)
                DataAdapterObj.Fill(daSaleInvoices)
            End Using
        End Using

        Dim paymentdatatable As New DataTable

        ' All payments linked to an invoice are loaded once and summed per invoice in memory
        ' rather than queried per invoice.
        qrystr = "Select Amount, InvoiceTranId, AccountId from PaymentRegister where AccountType = 'CLIENT' and Deleted = 0 and InvoiceTranId IS NOT NULL"
        Using ConObj = New SqlCeConnection(ConString),
            CMDObj = New SqlCeCommand(qrystr, ConObj)
            Using DataAdapterObj = New SqlCeDataAdapter(CMDObj)
                DataAdapterObj.Fill(paymentdatatable)

            End Using
        End Using

        Dim rowno As Integer = 0
        Dim paidamount As Decimal = 0.0

        ' Replaces each invoice's TotalAmount with what is still owed: an invoice of 1000 with
        ' payments of 300 and 200 is left at 500.
        For Each dRow As DataRow In daSaleInvoices.Rows
            paidamount = 0.0
            ' IIf evaluates both branches, so Compute runs twice per invoice; an invoice with no
            ' payments gives DBNull and takes "0".
            paidamount = IIf(IsDBNull(paymentdatatable.Compute("Sum(Amount)", "InvoiceTranId = '" + dRow("Id").ToString + "'")), "0", paymentdatatable.Compute("Sum(Amount)", "InvoiceTranId = '" + dRow("Id").ToString + "'"))
            ' rowno moves with the For Each, so Rows(rowno) is the same row as dRow.
            daSaleInvoices.Rows(rowno)("TotalAmount") = Val(Val(dRow("TotalAmount")) - CDbl(paidamount))

            rowno += 1
        Next

        ' Buckets count back from the start date D: current is D itself, then D-30 to D-1, D-60 to
        ' D-31, D-90 to D-61, and anything before D-90.
        Dim tdate As String = AppUtilities.FormatDateMdy(datefrom)
        Dim fdate As String = AppUtilities.FormatDateMdy(datefrom.AddDays(-1))
        firsts = datefrom.AddDays(-1)

        Dim fromDate1 As String = AppUtilities.FormatDateMdy(datefrom.AddDays(-30))
        seconds = datefrom.AddDays(-30)
        Dim toDate2 As String = AppUtilities.FormatDateMdy(datefrom.AddDays(-31))
        thirds = datefrom.AddDays(-31)
        Dim fromDate2 As String = AppUtilities.FormatDateMdy(datefrom.AddDays(-60))
        fourths = datefrom.AddDays(-60)
        Dim toDate3 As String = AppUtilities.FormatDateMdy(datefrom.AddDays(-61))
        fifths = datefrom.AddDays(-61)
        Dim fromdate3 As String = AppUtilities.FormatDateMdy(datefrom.AddDays(-90))
        sixths = datefrom.AddDays(-90)

        Dim firstamount As Decimal = 0.0
        Dim secondamount As Decimal = 0.0
        Dim thirdamount As Decimal = 0.0
        Dim fourthamount As Decimal = 0.0
        Dim fifthamount As Decimal = 0.0
        rowno = 0
        totalamount = 0.0
        Dim ClientAmount As Decimal = 0.0

        ' Every invoice loaded is dated on or before D, so each one lands in exactly one of the
        ' five buckets. An invoice 45 days before D falls between D-60 and D-31 and goes to
        ' 60Balance.
        For Each dRow As DataRow In agingTable.Rows

            ClientAmount = 0.0

            If dueperiodname = "Unpaid" Then
                ' The filter uses equality on the start date, so only invoices dated D itself
                ' count as current. DBNull from Compute, when the client has none, becomes "0".
                firstamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate = #" + tdate + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate = #" + tdate + "#"))
            Else
                firstamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate = #" + tdate + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate = #" + tdate + "#"))
            End If

            ' Each bucket amount is written to the client's row, added to the report total and
            ' added to the client's running total.
            agingTable.Rows(rowno)("StartBalance") = firstamount

            totalamount += firstamount
            ClientAmount = ClientAmount + firstamount

            If dueperiodname = "Unpaid" Then
                ' The 1-30 bucket runs from D-30 up to D-1, both ends included.
                secondamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate <= #" + fdate + "# and TranDate >= #" + fromDate1 + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate <= #" + fdate + "# and TranDate >= #" + fromDate1 + "#"))
            Else
                secondamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate <= #" + fdate + "# and DueDate >= #" + fromDate1 + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate <= #" + fdate + "# and DueDate >= #" + fromDate1 + "#"))
            End If

            agingTable.Rows(rowno)("30Balance") = secondamount

            totalamount += secondamount
            ClientAmount = ClientAmount + secondamount

            If dueperiodname = "Unpaid" Then
                thirdamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate <= #" + toDate2 + "# and TranDate >= #" + fromDate2 + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate <= #" + toDate2 + "# and TranDate >= #" + fromDate2 + "#"))
            Else
                thirdamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate <= #" + toDate2 + "# and DueDate >= #" + fromDate2 + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate <= #" + toDate2 + "# and DueDate >= #" + fromDate2 + "#"))
            End If

            agingTable.Rows(rowno)("60Balance") = thirdamount

            totalamount += thirdamount
            ClientAmount = ClientAmount + thirdamount

            If dueperiodname = "Unpaid" Then
                fourthamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate <= #" + toDate3 + "# and TranDate >= #" + fromdate3 + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate <= #" + toDate3 + "# and TranDate >= #" + fromdate3 + "#"))
            Else
                fourthamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate <= #" + toDate3 + "# and DueDate >= #" + fromdate3 + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate <= #" + toDate3 + "# and DueDate >= #" + fromdate3 + "#"))
            End If

            agingTable.Rows(rowno)("90Balance") = fourthamount

            totalamount += fourthamount
            ClientAmount = ClientAmount + fourthamount

            If dueperiodname = "Unpaid" Then
                ' The last bucket is strictly before D-90, so it does not overlap the 61-90 range
                ' that ends at D-90.
                fifthamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate < #" + fromdate3 + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and TranDate < #" + fromdate3 + "#"))
            Else
                fifthamount = IIf(IsDBNull(daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate < #" + fromdate3 + "#")), "0", daSaleInvoices.Compute("Sum(TotalAmount)", "AccountId = '" + dRow("ClientId").ToString + "' and DueDate < #" + fromdate3 + "#"))
            End If

            agingTable.Rows(rowno)("90+Balance") = fifthamount

            totalamount += fifthamount

            ClientAmount = ClientAmount + fifthamount

            ' Total is the sum of the five buckets; the filter below and the top-ten list both
            ' rely on this column.
            agingTable.Rows(rowno)("Total") = ClientAmount
            rowno += 1

        Next

        rowno = 0

        ''Filter the datatable
        AppUtilities.DeleteFilteredRows(agingTable, "Total <= 0")
        ' AcceptChanges commits any rows marked deleted so they leave the table before it is
        ' copied, counted and bound.
        agingTable.AcceptChanges()

        ' Cleared here because ShowResult padded the previous run's rows into this same table.
        topClientsTable.Clear()
        Dim ndt As DataTable
        ndt = New DataTable
        ' A sorted copy is used so agingTable keeps the query's FullName order for the grid while the
        ' top-ten list takes the largest totals.
        ndt = agingTable.Copy
        ndt.DefaultView.Sort = "Total DESC"
        ndt = ndt.DefaultView.ToTable

        Dim subrowno As Integer = 1
        For Each clientRow As DataRow In ndt.Rows
            ' subrowno starts at 1 and stops the loop past 10, so at most ten clients are taken.
            If subrowno > 10 Then
                Exit For
            End If

            If CDec(clientRow("Total")) > 0 Then
                topClientsTable.Rows.Add(clientRow("FullName").ToString, CDec(clientRow("Total")))
                subrowno += 1
            End If
        Next

        Dim totalvalue As Decimal = 0.0
        duecomparebasedofcurrent = 0.0
        ' Sums all non-deleted invoices of any status and account type dated in the last 30 days
        ' from today, not from the chosen start date.
        Dim fetchquery As String = "SELECT SUM(TotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        Using ConObj = New SqlCeConnection(ConString),
            CMDObj = New SqlCeCommand(fetchquery, ConObj)
            CMDObj.Parameters.AddWithValue("FromDate", AppUtilities.AddDaysTo(Now, -30).Date)
            CMDObj.Parameters.AddWithValue("ToDate", Now.Date)
            ConObj.Open()
            Using dr As SqlCeDataReader = CMDObj.ExecuteReader()
                If (dr.Read()) Then
                    If dr("Expr1") Is System.DBNull.Value Then
                        totalvalue = 0.0
                    Else
                        totalvalue = Val(dr("Expr1"))
                    End If
                Else
                    totalvalue = 0.0
                    dr.Close()
                End If
            End Using
        End Using

        ' Example: dues of 15000 against 60000 of sales give 25.00. With no sales the ratio stays
        ' 0 instead of dividing by zero.
        If totalvalue > 0 Then
            duecomparebasedofcurrent = Math.Round((totalamount / totalvalue) * 100D, 2)
        Else
            duecomparebasedofcurrent = 0.0
        End If

        ' The export rows are built on the worker thread so the export handlers find them ready.
        IsSearchRequired = True

        ''Process all collected data
        ComputeSearch()
    End Sub

    '' After Searching Get Result In UI
    Private Sub ReportWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ReportWorker.RunWorkerCompleted
        ' The close was put off by FormClosing while the worker ran; it is completed now without
        ' touching the controls.
        If CloseForm Then
            Me.Close()
            CloseForm = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        ' After an error the loading image is hidden but the grid, labels and chart keep their
        ' previous state.
        If e.Error IsNot Nothing Then
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Counts current rows only, so deleted rows are not taken as results.
        If agingTable.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then
            NoRecordsImage.Visible = True
            ReportGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ReportGrid.Visible = True
        End If

        ' Columns 3 to 8 use the "c" format; the en-IN provider gives them the Indian currency
        ' symbol and digit grouping.
        ReportGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(8).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ReportGrid.RowTemplate.Height = 35
        ' Binding replaces the grid's data with this run's table; the grid columns are expected to
        ' hold the serial number at 0, ClientId at 1, the name at 2 and the six amounts at 3 to 8.
        ReportGrid.DataSource = agingTable
        ReportGrid.ClearSelection()

        ' Shows the pre-filter totalamount with Indian digit grouping, for example 1,25,000.50.
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " + totalamount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        ' Above 20 percent is red with a warning, above 0 up to 20 green, exactly 0 green with no
        ' note; a negative ratio, which comes from negative dues, is red.
        If duecomparebasedofcurrent > 0 Then
            If duecomparebasedofcurrent > 20 Then
                QuickInfoSummary.Text = "Total amount due is " & duecomparebasedofcurrent & "% of total sale in the last 30 days period"
                QuickInfoSummary.ForeColor = Color.Red
                QuickInfoNote.Text = "Attention!! Try to reduce amount due otherwise it may leads to cash flow issue."
                QuickInfoNote.ForeColor = Color.Red
            Else
                QuickInfoSummary.Text = "Total amount due is " & duecomparebasedofcurrent & "% of total sale in the last 30 days period"
                QuickInfoSummary.ForeColor = Color.Green
                QuickInfoNote.Text = "Good!! Your amount due is in safe limit and try to maintain this ratio."
                QuickInfoNote.ForeColor = Color.Green
            End If
        ElseIf duecomparebasedofcurrent = 0 Then
            QuickInfoSummary.Text = "Total amount due is  " & duecomparebasedofcurrent & "% of total sale in the last 30 days period"
            QuickInfoSummary.ForeColor = Color.Green
            QuickInfoNote.Text = ""
            QuickInfoNote.ForeColor = Color.Red
        Else
            QuickInfoSummary.Text = "Total amount due is " & duecomparebasedofcurrent & "% of total sale in the last 30 days period"
            QuickInfoSummary.ForeColor = Color.Red
            QuickInfoNote.Text = "Urgent!! Try to reduce amount due otherwise it may leads to cash flow issue."
            QuickInfoNote.ForeColor = Color.Red
        End If
        ' The chart is drawn last, after topClientsTable has been filled by the worker.
        ShowResult()

    End Sub

    Private Sub ReportGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ReportGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Serial numbers are written at paint time so they follow the current on-screen sort;
            ' they are not stored in agingTable.
            If Not Equals(ReportGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ReportGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub ReportGrid_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles ReportGrid.CellMouseEnter
        ' The header row and the ClientId and name columns never change the cursor.
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then
            Exit Sub
        End If

        ' A hand cursor shows only over an amount cell whose value is above zero, the same cells
        ' that CellClick opens.
        If ReportGrid.Rows(e.RowIndex).Cells(8).Value > 0 And e.ColumnIndex = 8 Then
            ReportGrid.Cursor = Cursors.Hand
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(7).Value > 0 And e.ColumnIndex = 7 Then
            ReportGrid.Cursor = Cursors.Hand
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(6).Value > 0 And e.ColumnIndex = 6 Then
            ReportGrid.Cursor = Cursors.Hand
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(5).Value > 0 And e.ColumnIndex = 5 Then
            ReportGrid.Cursor = Cursors.Hand
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(4).Value > 0 And e.ColumnIndex = 4 Then
            ReportGrid.Cursor = Cursors.Hand
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(3).Value > 0 And e.ColumnIndex = 3 Then
            ReportGrid.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub ReportGrid_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles ReportGrid.CellMouseLeave
        ReportGrid.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens a detail dialog for the clicked client and bucket; header, ID and name cells, and
    ''' amounts of zero or less, do nothing.
    ''' </summary>
    Private Sub ReportGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ReportGrid.CellClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        If e.ColumnIndex = 1 Then
            Exit Sub
        End If

        If e.ColumnIndex = 2 Then
            Exit Sub
        End If

        If ReportGrid.Rows(e.RowIndex).Cells(8).Value > 0 And e.ColumnIndex = 8 Then
            ' _fromDate carries the newer boundary of a bucket and _toDate the older one, taken
            ' from the fields set in DoWork; the Total and 90+ columns pass only fifths.
            Dim objDetails As New SaleAgingDetailsForm With {._clientId = ReportGrid.Rows(e.RowIndex).Cells(1).Value, ._clientName = ReportGrid.Rows(e.RowIndex).Cells(2).Value, ._fromDate = fifths, ._agingBucket = "All", ._invoiceStatus = dueperiodname}
            objDetails.ShowDialog()
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(7).Value > 0 And e.ColumnIndex = 7 Then
            Dim objDetails As New SaleAgingDetailsForm With {._clientId = ReportGrid.Rows(e.RowIndex).Cells(1).Value, ._clientName = ReportGrid.Rows(e.RowIndex).Cells(2).Value, ._fromDate = fifths, ._agingBucket = "90+", ._invoiceStatus = dueperiodname}
            objDetails.ShowDialog()
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(6).Value > 0 And e.ColumnIndex = 6 Then
            ' The 61-90 range runs from D-61 back to D-90, the same range summed into 90Balance.
            Dim objDetails As New SaleAgingDetailsForm With {._clientId = ReportGrid.Rows(e.RowIndex).Cells(1).Value, ._clientName = ReportGrid.Rows(e.RowIndex).Cells(2).Value, ._fromDate = fifths, ._toDate = sixths, ._agingBucket = "61-90", ._invoiceStatus = dueperiodname}
            objDetails.ShowDialog()
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(5).Value > 0 And e.ColumnIndex = 5 Then
            ' The 31-60 range runs from D-31 back to D-60, the same range summed into 60Balance.
            Dim objDetails As New SaleAgingDetailsForm With {._clientId = ReportGrid.Rows(e.RowIndex).Cells(1).Value, ._clientName = ReportGrid.Rows(e.RowIndex).Cells(2).Value, ._fromDate = thirds, ._toDate = fourths, ._agingBucket = "31-60", ._invoiceStatus = dueperiodname}
            objDetails.ShowDialog()
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(4).Value > 0 And e.ColumnIndex = 4 Then
            ' The 1-30 range runs from D-1 back to D-30, the same range summed into 30Balance.
            Dim objDetails As New SaleAgingDetailsForm With {._clientId = ReportGrid.Rows(e.RowIndex).Cells(1).Value, ._clientName = ReportGrid.Rows(e.RowIndex).Cells(2).Value, ._fromDate = firsts, ._toDate = seconds, ._agingBucket = "1-30", ._invoiceStatus = dueperiodname}
            objDetails.ShowDialog()
        ElseIf ReportGrid.Rows(e.RowIndex).Cells(3).Value > 0 And e.ColumnIndex = 3 Then
            ' The current bucket reads the picker's value at the time of the click rather than the
            ' datefrom kept from the search.
            Dim objDetails As New SaleAgingDetailsForm With {._clientId = ReportGrid.Rows(e.RowIndex).Cells(1).Value, ._clientName = ReportGrid.Rows(e.RowIndex).Cells(2).Value, ._fromDate = Me.StartDatePicker.Value.Date, ._agingBucket = "0", ._invoiceStatus = dueperiodname}
            objDetails.ShowDialog()
        End If
    End Sub

    Private Sub AgingTypeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AgingTypeCombo.SelectedIndexChanged
        ' The new value is used by the next search, by the drill-down and by the report's title
        ' text.
        dueperiodname = AgingTypeCombo.SelectedItem
    End Sub

    Private Sub ShowResult()
        ' Grid lines, axis lines, labels and tick marks are all turned off, so only the bars and
        ' their text labels show.
        ClientChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        ClientChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        ClientChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ClientChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        ClientChart.ChartAreas(0).AxisX.LineWidth = 0
        ClientChart.ChartAreas(0).AxisY.LineWidth = 0

        ClientChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        ClientChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        ClientChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        ClientChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False

        ClientChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        ClientChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        ClientChart.Series("Series1").Points.Clear()

        ' Table refers to the same object as topClientsTable; the new DataTable made on the line
        ' above is replaced at once.
        Dim Table As DataTable = New DataTable
        Table = topClientsTable

        Dim count As Int32 = 0

        Dim countrows As Int32 = Table.Rows.Count

        ' The chart is hidden when no client has a positive total.
        If countrows <= 0 Then
            ClientChart.Visible = False
            Exit Sub
        Else
            ClientChart.Visible = True
        End If

        Dim counts As Int32 = 10 - countrows


        ' Pads to exactly ten points with blank, zero rows so the bars keep the same size and
        ' position however many clients qualify. Table is the same object as topClientsTable, so the
        ' padding goes into it too, and DoWork clears it at the start of the next run.
        If countrows < 10 Then
            While countrows <> 10
                Table.Rows.Add("", 0)
                countrows += 1
            End While
        End If

        ' Take(10) with CopyToDataTable gives a separate table, so sorting it leaves
        ' topClientsTable unchanged.
        Table = Table.AsEnumerable().Take(10).CopyToDataTable()

        ' An ascending sort puts the zero padding rows first and the largest client last. With
        ' three clients there are seven blank zero bars, then the three clients from smallest to
        ' largest.
        Table.DefaultView.Sort = "Amount ASC"
        Table = Table.DefaultView.ToTable

        Dim subrowno As Integer = 0

        For Each chartRow As DataRow In Table.Rows
            If subrowno > 10 Then
                Exit For
            End If

            ' count goes up with each added point, so Points(count) below is the point just added.
            ClientChart.Series("Series1").Points.AddXY(0, Val(chartRow("Amount")))
            ClientChart.Series("Series1").YValueMembers = Val(chartRow("Amount"))

            ' Padding rows have an empty Client and get no label.
            If chartRow("Client").ToString <> "" Then
                ' Names longer than 25 characters are cut to 25 and followed by "...", so the
                ' amount stays visible.
                If chartRow("Client").ToString.Length > 25 Then
                    ClientChart.Series("Series1").Points(count).Label = (chartRow("Client").ToString.Substring(0, 25)) & "... : " & Val(chartRow("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Else
                    ClientChart.Series("Series1").Points(count).Label = chartRow("Client").ToString & " : " & Val(chartRow("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If

            End If

            count += 1
            subrowno += 1
        Next

        ClientChart.ResetAutoValues()
    End Sub


    Private Sub SaleAgingReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing during a search is cancelled and the form disabled; DoWork does not check for
        ' cancellation, so the close happens in RunWorkerCompleted once the run has finished.
        If ReportWorker.IsBusy Then
            CloseForm = True
            If ReportWorker.IsBusy Then
                ReportWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub SearchTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchTextBox.KeyDown
        ' Enter in the search box runs the same search as the button, and Handled stops the key
        ' from going on to other handlers.
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub SaleAgingReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form; the close still goes through FormClosing, which delays it while
        ' a search runs.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub


    Private Sub ComputeSearch()
        ' Rows are rebuilt only when a search or a sort has changed them since the last build.
        If IsSearchRequired = False Then
            Exit Sub
        End If

        Dim count As Int32 = 1
        Dim supplier As String = String.Empty
        Dim currentvalue As String = String.Empty
        Dim thirtyvalue As String = String.Empty
        Dim sixtyvalue As String = String.Empty
        Dim ninetyvalue As String = String.Empty
        Dim ninetysixvalue As String = String.Empty
        Dim totalvalue As String = String.Empty

        dtexport.Clear()

        ' Reads through DefaultView so the export follows the grid's current sort order.
        For Each exportRow As DataRow In agingTable.DefaultView.ToTable.Rows
            supplier = exportRow("FullName").ToString
            ' Bucket amounts become strings with two decimals and Indian grouping, since every
            ' dtexport column is a string.
            currentvalue = CDec(Val(exportRow("StartBalance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            thirtyvalue = CDec(Val(exportRow("30Balance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            sixtyvalue = CDec(Val(exportRow("60Balance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            ninetyvalue = CDec(Val(exportRow("90Balance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            ninetysixvalue = CDec(Val(exportRow("90+Balance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            totalvalue = exportRow("Total").ToString

            ' count is the serial number written to Col1, starting at 1 in the current view order.
            dtexport.Rows.Add(count, supplier, currentvalue, thirtyvalue, sixtyvalue, ninetyvalue, ninetysixvalue, totalvalue)
            count += 1
        Next

        IsSearchRequired = False

    End Sub


    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RefreshReport()
    End Sub


    Private Sub PdfExportButton_Click(sender As Object, e As EventArgs) Handles PdfExportButton.Click
        ' Without export rights the button returns silently; the tooltip set in Shown gives the
        ' reason.
        If isNoAccess Then
            Exit Sub
        End If

        ' The confirmation defaults to No, so pressing Enter does not start the export.
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Me.exportpdfnow("EXPORT")

    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If isNoAccess Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.exportpdfnow("PRINT")
    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If isNoAccess Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.exportpdfnow("EMAIL")
    End Sub

    Private Sub exportpdfnow(actionType As String)
        'Make sure that datatable has the latest value which need to be export in pdf or print.
        Me.ComputeSearch()

        ' Checked after ComputeSearch, so an empty result shows a message instead of an empty
        ' report.
        If dtexport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        dtTotal = BillingData.GetHeaderPrintData("")
        Dim report As New Microsoft.Reporting.WinForms.LocalReport

        Try
            ' The report reads the header data as DataSet1 and the aging rows as DataSet2; these
            ' names must match the datasets in the report definition.
            report.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dtTotal))
            report.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", dtexport))
            report.ReportEmbeddedResource = "ZalvoVia.rptsaleagingreport.rdlc"

            Dim dbv1 = New Microsoft.Reporting.WinForms.ReportParameter("documentTitle", "SALE AGING REPORT")
            ' The title text uses the aging type and the start date from the last search.
            Dim dbv2 = New Microsoft.Reporting.WinForms.ReportParameter("timePeriod", dueperiodname & " invoices for the period starting from " & Format(datefrom, "dd-MM-yyyy"))

            Dim parameter() As Microsoft.Reporting.WinForms.ReportParameter = {dbv2, dbv1}
            report.SetParameters(parameter)

            Dim documentPath As String = String.Empty
            documentPath = IO.Path.Combine(System.IO.Path.GetTempPath, "ZalvoVia")

            If Not Directory.Exists(documentPath) Then
                Directory.CreateDirectory(documentPath)
            Else
                ' The temporary folder is emptied on every print, export or email, so any file
                ' left from an earlier action is removed unless it is still open elsewhere.
                Try
                    System.IO.Directory.Delete(documentPath, True)
                Catch ioEx As IOException
                    ' A file still in use stays; the action goes on with the existing folder.
                End Try
                Directory.CreateDirectory(documentPath)
            End If

            ' Dashes become underscores in the date, giving a file name such as
            ' Sale_Aging_dd_MM_yyyy.pdf.
            Dim strdatexp = Format(datefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim Filename As String = "Sale_Aging_" & strdatexp & ".pdf"

            documentExportPath = documentPath & "\" & Filename
            ' HandleReportAction performs the export, print or email for actionType and returns a
            ' status string that the lines below turn into a message.
            Dim result As String = InvoicePrinter2.HandleReportAction(actionType, documentPath, Filename, documentExportPath, report, "", "")

            Me.Cursor = Cursors.Default

            ' Only a successful export shows a message; printing and emailing succeed silently,
            ' and any other status string shows nothing.
            If result = "SUCCESS" Then
                If actionType = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf result = "FILE IN USE" Then
                MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The report is disposed whether the action worked, failed or threw.
            report.Dispose()
        End Try
    End Sub

    Dim documentExportPath As String = String.Empty

    Private Sub ExcelExportButton_Click(sender As Object, e As EventArgs) Handles ExcelExportButton.Click
        If isNoAccess Then
            Exit Sub
        End If

        'Make sure that datatable has the latest value which need to be export in excel.
        Me.ComputeSearch()

        ' Unlike the PDF path, the empty check comes before the confirmation question.
        If dtexport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Excel_Export As OfficeOpenXml.ExcelPackage
        Dim saveDialog As SaveFileDialog

        Try
            Excel_Export = New OfficeOpenXml.ExcelPackage()

            Dim worksheet = Excel_Export.Workbook.Worksheets.Add("Sale Aging")
            Dim range As OfficeOpenXml.ExcelRangeBase

            ' LoadFromDataTable writes the Col1 to Col8 names as row 1; the header cells below
            ' then replace them with readable titles.
            worksheet.Cells("A1").LoadFromDataTable(dtexport, True)

            worksheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

            worksheet.Column(1).Width = 10
            worksheet.Column(2).Width = 40
            worksheet.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            worksheet.Column(3).Width = 15
            worksheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            worksheet.Column(4).Width = 15
            worksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            worksheet.Column(5).Width = 15
            worksheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            worksheet.Column(6).Width = 15
            worksheet.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            worksheet.Column(7).Width = 15
            worksheet.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            worksheet.Column(8).Width = 15
            worksheet.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

            ' Column titles follow the bucket order used in dtexport: serial, customer, current,
            ' the three day ranges, over 90 days and total.
            worksheet.Cells("A1").Value = "S.No."
            worksheet.Cells("B1").Value = "Customer"
            worksheet.Cells("C1").Value = "Current"
            worksheet.Cells("D1").Value = "1-30 days"
            worksheet.Cells("E1").Value = "31-60 days"
            worksheet.Cells("F1").Value = "61-90 days"
            worksheet.Cells("G1").Value = "90+ days"
            worksheet.Cells("H1").Value = "Total"
            ' A1:XFD1 covers the whole first row up to the last worksheet column, so every header
            ' cell gets bold, centred text on a light grey fill.
            range = worksheet.Cells("A1:XFD1")
            range.Style.Font.Bold = True
            range.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            range.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            range.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            range.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            saveDialog = New SaveFileDialog()

            Dim stringdate As String = Format(datefrom, "dd-MM-yyyy").Replace("-", "_")
            saveDialog.FileName = "Sale_Aging_" & stringdate
            saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveDialog.FilterIndex = 1

            If saveDialog.ShowDialog() = DialogResult.OK Then
                ' File.Create makes or empties the chosen file before WriteAllBytes writes the
                ' finished workbook into it.
                Dim fs As FileStream = File.Create(saveDialog.FileName)
                fs.Close()

                System.IO.File.WriteAllBytes(saveDialog.FileName, Excel_Export.GetAsByteArray())

                fs.Dispose()

                'Now, let's open the file with the default application in the OS for XLSX files:
                Me.Cursor = Cursors.Default
                ' Opens the saved workbook with whatever program the system has for .xlsx files;
                ' cancelling the dialog skips saving and opening.
                System.Diagnostics.Process.Start(saveDialog.FileName)

            End If
            Me.Cursor = Cursors.Default

            range.Dispose()
            worksheet.Dispose()
            Excel_Export.Dispose()
        Catch ex As Exception
            ' Any failure while building or saving the workbook shows the shared error message.
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ReportGrid_Sorted(sender As Object, e As EventArgs) Handles ReportGrid.Sorted
        ' Grid sorting changes agingTable's DefaultView, so the export must be rebuilt to follow the new
        ' order.
        IsSearchRequired = True
    End Sub

End Class
