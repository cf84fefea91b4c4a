' Builds a sale-invoice report for a date range, keyword and invoice type, and shows it as a grid,
' totals and a chart, with export to PDF, email, print and Excel. A BackgroundWorker runs the
' query and prepares three in-memory tables: per-client sums, per-month sums and a flat string
' table for printing and export. Its completion handler then binds the grid, fills the totals and
' draws the chart on the UI thread. Shared form fields carry the search inputs and results between
' the UI thread and the worker. Chart mode switches and export actions reuse these tables until
' the next search replaces them.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports OfficeOpenXml
Imports Microsoft.Reporting.WinForms

Public Class SalesReportForm
    ''' <summary>
    ''' Each query opens its own connection from this string, so the worker thread never shares a
    ''' connection object with the UI.
    ''' </summary>
    Dim serverconn As String = BillingData.GetConnectionString()
    Dim serverconnection2 As New SqlCeConnection(serverconn)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, used as a prefix on every money label and chart label.
    ''' </summary>
    Dim rp As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Search bounds copied from the pickers on the UI thread before the worker starts, because
    ''' DoWork reads these fields and not the controls.
    ''' </summary>
    Dim dt1 As DateTime
    Dim dt2 As DateTime
    ''' <summary>
    ''' Raw query result, replaced on each search; the grid binds to it and every total and chart
    ''' table is derived from it.
    ''' </summary>
    Dim dtClients As New DataTable
    ''' <summary>
    ''' One row per distinct client with that client's summed TotalAmount; BindChart pads it and
    ''' cuts it to the top ten.
    ''' </summary>
    Dim dt_Amount As New DataTable
    ''' <summary>
    ''' Twelve rows, one per calendar month, with month number, short name and summed TotalAmount.
    ''' </summary>
    Dim dt_Month As New DataTable
    ''' <summary>
    ''' Eight string columns that TopPaidClients fills in export order: serial, type, date, invoice
    ''' number, client, mobile, formatted total, remarks.
    ''' </summary>
    Dim dtc As New DataTable
    ''' <summary>
    ''' Set when the user closes the form during a search; the completion handler then closes the
    ''' form again.
    ''' </summary>
    Dim formClosingPending As Boolean = False
    Dim total As Decimal = 0.0
    ''' <summary>
    ''' When True, TopPaidClients rebuilds dtc from dtClients; a new search or a grid sort sets it
    ''' so the next export follows the current rows and order.
    ''' </summary>
    Dim render As Boolean = False
    Dim keyword As String = String.Empty
    Dim bkp As Boolean = True
    Dim bmp As Boolean = True
    Dim bgp As Boolean = True
    Dim cbtype As String = String.Empty
    ''' <summary>
    ''' Chart mode: "1" plots the top clients and any other value plots month totals.
    ''' </summary>
    Dim clr As String = "1"
    ''' <summary>
    ''' Set in Shown when export is not permitted; the PDF, email, print and Excel handlers then
    ''' return without doing anything.
    ''' </summary>
    Private readOnlyPrivilege As Boolean = False
    Dim dt As DataTable = New DataTable
    Dim path As String = String.Empty


    ''' <summary>
    ''' On load, the permission check runs first and the form closes before any table is built or
    ''' query started. The table schemas must be added exactly once, before the first DoWork fills
    ''' them.
    ''' </summary>
    Private Sub SalesReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If UserRights.IsAllowed("invoicewise_sale_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Return
        End If

        ' Default range is the last 30 days up to today; RunSearch reads these picker values
        ' again.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        dt1 = FromPicker.Value.Date
        dt2 = UptoPicker.Value.Date
        TypeCombo.SelectedIndex = 0
        LoadingPicture.Visible = False
        NoRecordsPicture.Visible = True
        ResultsGrid.Visible = False
        Graphbinding_Amount()
        Graphbinding_Month()
        bindtableClients()
        TotalLabel.Text = "Total : " & rp & " " & "0.00 "
        RunSearch()
    End Sub

    Private Sub Graphbinding_Amount()
        dt_Amount.Columns.Add("Type", GetType(String))
        dt_Amount.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub Graphbinding_Month()
        dt_Month.Columns.Add("MonthCount", GetType(Integer))
        dt_Month.Columns.Add("Type", GetType(String))
        dt_Month.Columns.Add("Amount", GetType(Decimal))
    End Sub


    Private Sub bindtableClients()
        dtc.Columns.Add("Col1", GetType(String))
        dtc.Columns.Add("Col2", GetType(String))
        dtc.Columns.Add("Col3", GetType(String))
        dtc.Columns.Add("Col4", GetType(String))
        dtc.Columns.Add("Col5", GetType(String))
        dtc.Columns.Add("Col6", GetType(String))
        dtc.Columns.Add("Col7", GetType(String))
        dtc.Columns.Add("Col8", GetType(String))

    End Sub

    ''' <summary>
    ''' Starts a search only when no search is running, because RunWorkerAsync on a busy worker
    ''' throws. Keyword and dates are captured here so the worker reads stable values.
    ''' </summary>
    Public Sub RunSearch()

        If SearchWorker.IsBusy = False Then
            dt1 = FromPicker.Value.Date
            dt2 = UptoPicker.Value.Date
            LoadingPicture.Visible = True
            NoRecordsPicture.Visible = False
            ResultsGrid.Visible = False
            keyword = Trim(KeywordBox.Text)
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It fills dtClients from the database, then builds dt_Amount and
    ''' dt_Month from it in memory, and then builds dtc through TopPaidClients. It touches no
    ''' controls, so all display work is left to RunWorkerCompleted.
    ''' </summary>
    Private Sub SearchWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim q1 As String = String.Empty
        ' Style 101 formats TranDate as mm/dd/yyyy text, so the month sums below can match on its
        ' first two characters. TranDate1 keeps the real date for sorting and printing.
        q1 = "SELECT S.TranDate AS TranDate1, S.InvoiceType, " &
             "S.InvoiceNo, S.ClientName, S.MobileNo," &
             " S.TotalAmount, S.Remarks, CONVERT(NVARCHAR(10), S.TranDate, 101) AS TranDate, S.CgstAmt, S.SgstAmt, S.IgstAmt, S.SubTotalAmount from SaleInvoices S WHERE S.Deleted = 0 and (S.ClientName like @SearchWord or S.MobileNo like @SearchWord or S.InvoiceNo like @SearchWord) and "
        ' The type filter is left out when cbtype is "All"; any other combo value must match
        ' InvoiceType exactly.
        If cbtype = "All" Then
            q1 += " S.TranDate > @FromDate and S.TranDate < @ToDate Order By S.TranDate ASC"
        Else
            q1 += " S.TranDate > @FromDate and S.TranDate < @ToDate and S.InvoiceType = @Type Order By S.TranDate ASC"
        End If

        Using connAPP As New SqlCeConnection(serverconn)
            Using CommandSearch As New SqlCeCommand(q1, connAPP)
                With CommandSearch
                    ' The keyword is wrapped in wildcards, so an empty keyword becomes "%%" and
                    ' matches every row.
                    .Parameters.AddWithValue("@SearchWord", "%" & keyword & "%")
                    ' Each bound is moved out by one day and compared strictly. With date-only
                    ' values, From day 10 to Upto day 12 becomes > day 9 and < day 13, which
                    ' includes days 10 through 12.
                    .Parameters.AddWithValue("FromDate", dt1.AddDays(-1))
                    .Parameters.AddWithValue("ToDate", dt2.AddDays(+1))
                    .Parameters.AddWithValue("Type", cbtype)
                End With
                Using adapter As New SqlCeDataAdapter(CommandSearch)
                    dtClients = New DataTable
                    adapter.Fill(dtClients)
                End Using
            End Using
        End Using
        'TOP 10 
        dt_Amount.Clear()
        Dim topkount As Decimal = 0.0
        Dim returnValue As Object
        For Each row As DataRow In dtClients.Rows
            ' Select returns no match for a client not yet added, so FirstOrDefault gives Nothing
            ' and IndexOf returns -1, which allows exactly one row per client name. Single quotes
            ' are doubled so names such as O'Neil work inside the filter string.
            If dt_Amount.Rows.IndexOf(dt_Amount.Select(String.Format("Type = '{0}'", row("ClientName").ToString().Replace("'", "''"))).FirstOrDefault()) < 0 Then

                ' Sums TotalAmount over every row of this client and falls back to "0" when
                ' Compute gives DBNull. Rows A 100, B 50, A 30 give A 130 and B 50.
                returnValue = IIf(IsDBNull(dtClients.Compute("SUM(TotalAmount)",
                                                                "ClientName = '" & row("ClientName").ToString().Replace("'", "''") & "'")), "0", dtClients.Compute("SUM(TotalAmount)",
                                                                "ClientName = '" & row("ClientName").ToString().Replace("'", "''") & "'"))
                topkount = Val(returnValue)
                dt_Amount.Rows.Add(row("ClientName"), Math.Round(topkount, 2))
            End If
        Next

        'MONTH AMOUNT
        Dim monthcount = 1
        Dim returnValue1month As Decimal = 0.0
        Dim monthstr As String = String.Empty
        dt_Month.Clear()
        While monthcount <> 13
            If monthcount < 10 Then
                returnValue = IIf(IsDBNull(dtClients.Compute("SUM(TotalAmount)", "Convert(TranDate, 'System.String') LIKE '0" & monthcount & "/*'")), "0", dtClients.Compute("SUM(TotalAmount)", "Convert(TranDate, 'System.String') LIKE '0" & monthcount & "/*'"))
            Else
                returnValue = IIf(IsDBNull(dtClients.Compute("SUM(TotalAmount)", "Convert(TranDate, 'System.String') LIKE '" & monthcount & "/*'")), "0", dtClients.Compute("SUM(TotalAmount)", "Convert(TranDate, 'System.String') LIKE '" & monthcount & "/*'"))
            End If
            returnValue1month = Val(returnValue)
            ' Short names become the chart labels for the month view.
            Select Case monthcount
                Case 1
                    monthstr = "Jan"
                Case 2
                    monthstr = "Feb"
                Case 3
                    monthstr = "Mar"
                Case 4
                    monthstr = "Apr"
                Case 5
                    monthstr = "May"
                Case 6
                    monthstr = "Jun"
                Case 7
                    monthstr = "Jul"
                Case 8
                    monthstr = "Aug"
                Case 9
                    monthstr = "Sep"
                Case 10
                    monthstr = "Oct"
                Case 11
                    monthstr = "Nov"
                Case 12
                    monthstr = "Dec"
            End Select
            ' A row is added for every month, even when its sum is zero, so dt_Month always holds
            ' 12 rows after a search.
            dt_Month.Rows.Add(monthcount, monthstr, Math.Round(returnValue1month, 2))
            monthcount = monthcount + 1
        End While

        ' Forces TopPaidClients to rebuild dtc from this new result and not keep the previous one.
        render = True
        TopPaidClients()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork finishes. A pending close takes priority over showing
    ''' results; by now IsBusy is False, so FormClosing lets the second Close through.
    ''' </summary>
    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        If formClosingPending = True Then
            Me.Close()
            formClosingPending = False
        Else
            LoadingPicture.Visible = False
            ' On a failed query, every derived table, the chart and the totals are reset so
            ' nothing stale from an earlier search stays on screen.
            If e.Error IsNot Nothing Then
                NoRecordsPicture.Visible = True
                ResultsGrid.Visible = False
                dt_Amount.Clear()
                dt_Month.Clear()
                dtc.Clear()
                render = False
                SalesChart.Series("Series1").Points.Clear()
                TotalLabel.Text = "Total : " & rp & " " & "0.00 "
                PaidOneLabel.Text = "Amount : " & rp & " " & "0.00"
                PaidTwoLabel.Text = "Tax : " & rp & " " & "0.00"
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' These indexes count the serial-number column that RowPrePaint fills at position 0.
            ' That makes 6 TotalAmount, and 8 to 12 the string date, the three tax columns and
            ' SubTotalAmount, which are hidden.
            ResultsGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.RowTemplate.Height = 35
            ResultsGrid.DataSource = dtClients
            ResultsGrid.ClearSelection()
            ResultsGrid.Columns(8).Visible = False
            ResultsGrid.Columns(9).Visible = False
            ResultsGrid.Columns(10).Visible = False
            ResultsGrid.Columns(11).Visible = False
            ResultsGrid.Columns(12).Visible = False

            If dtClients.Rows.Count <= 0 Then
                NoRecordsPicture.Visible = True
                ResultsGrid.Visible = False
            Else
                NoRecordsPicture.Visible = False
                ResultsGrid.Visible = True
            End If

            'Calculate the sum of cells in columns
            Dim amtsum As Decimal = 0.0
            ' Compute over an empty filter sums all rows; DBNull, as with no rows, falls back to
            ' zero. N2 in en-IN groups digits the Indian way, for example 1,23,456.00.
            amtsum = IIf(IsDBNull(dtClients.Compute("SUM(TotalAmount)", "")), "0", dtClients.Compute("SUM(TotalAmount)", ""))
            TotalLabel.Text = "Total : " & rp & " " & amtsum.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

            amtsum = IIf(IsDBNull(dtClients.Compute("SUM(SubTotalAmount)", "")), "0", dtClients.Compute("SUM(SubTotalAmount)", ""))
            PaidOneLabel.Text = "Amount : " & rp & " " & amtsum.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Dim txamt As Decimal = 0.0
            ' Tax is the sum of the CGST, SGST and IGST column totals. With 90, 90 and 0 the tax
            ' label shows 180.00.
            amtsum = IIf(IsDBNull(dtClients.Compute("SUM(CgstAmt)", "")), "0", dtClients.Compute("SUM(CgstAmt)", ""))
            txamt = amtsum
            amtsum = IIf(IsDBNull(dtClients.Compute("SUM(SgstAmt)", "")), "0", dtClients.Compute("SUM(SgstAmt)", ""))
            txamt += amtsum
            amtsum = IIf(IsDBNull(dtClients.Compute("SUM(IgstAmt)", "")), "0", dtClients.Compute("SUM(IgstAmt)", ""))
            txamt += amtsum
            PaidTwoLabel.Text = "Tax : " & rp & " " & txamt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))


            'Chart
            charttype()
            BindChart()

        End If

    End Sub
    ''' <summary>
    ''' Turns each dtClients row into a string row in dtc, numbered from 1, in the order of
    ''' dtClients' DefaultView. The grid is bound to dtClients, so a grid sort changes that order.
    ''' It does nothing unless render is set, so repeated export clicks reuse dtc.
    ''' </summary>
    Private Sub TopPaidClients()
        If render = True Then
            Dim cnt = 1

            Dim txtName As String = String.Empty 'This variable would hold the value
            Dim txtMobile As String = String.Empty 'This variable would hold the value
            Dim txtTo As String = String.Empty 'This variable would hold the value
            Dim txtPaid As String = String.Empty 'This variable would hold the value
            Dim txtLeft As String = String.Empty 'This variable would hold the value
            Dim txtTot As String = String.Empty
            Dim reminr As String = String.Empty
            dtc.Clear()

            ' ToTable copies the view in its current sort order, so the serial numbers follow what
            ' the grid shows.
            For Each dRow As DataRow In dtClients.DefaultView.ToTable().Rows
                txtName = Format(CDate(dRow("TranDate1")), "dd-MMM-yy")
                txtMobile = dRow("InvoiceType").ToString()
                txtTo = dRow("InvoiceNo").ToString()
                txtPaid = dRow("ClientName").ToString()
                txtLeft = dRow("MobileNo").ToString()
                ' Val tolerates a DBNull total, which becomes "" and then 0, before it is
                ' formatted as an en-IN two-decimal amount.
                txtTot = CDec(Val(dRow("TotalAmount").ToString())).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                reminr = dRow("Remarks").ToString()
                dtc.Rows.Add(cnt, txtMobile, txtName, txtTo, txtPaid, txtLeft, txtTot, reminr)
                cnt = cnt + 1

            Next
            render = False
        End If

    End Sub

    ''' <summary>
    ''' A grid sort only marks dtc as stale; it is rebuilt at the next export.
    ''' </summary>
    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        render = True
    End Sub

    ''' <summary>
    ''' Hides gridlines, axis lines, tick marks and axis labels, because the point labels carry both
    ''' the names and the amounts.
    ''' </summary>
    Private Sub charttype()
        With SalesChart.ChartAreas(0)
            .AxisX.MajorGrid.Enabled = False
            .AxisY.MajorGrid.Enabled = False
            .AxisX.MinorGrid.Enabled = False
            .AxisY.MinorGrid.Enabled = False
            .AxisX.LineWidth = 0
            .AxisY.LineWidth = 0
            .AxisX.LabelStyle.Enabled = False
            .AxisY.LabelStyle.Enabled = False
            .AxisX.MajorTickMark.Enabled = False
            .AxisY.MajorTickMark.Enabled = False
            .AxisX.MinorTickMark.Enabled = False
            .AxisY.MinorTickMark.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Redraws Series1 from dt_Amount or dt_Month according to clr. An empty table leaves the chart
    ''' cleared.
    ''' </summary>
    Private Sub BindChart()
        SalesChart.Series("Series1").Points.Clear()
        If clr = "1" Then
            Dim cnt As Integer = 0
            Dim cntdt = dt_Amount.Rows.Count
            If cntdt <= 0 Then
                Exit Sub
            End If
            ' Pads to ten rows with blank, zero-amount entries so the chart always has ten slots.
            ' With 3 clients, 7 blanks are added; with 15, none are added and only the top ten are
            ' kept below.
            Dim sth As Integer = 10 - cntdt
            If cntdt < 10 Then
                While cntdt <> 10
                    dt_Amount.Rows.Add("", 0)
                    cntdt = cntdt + 1
                End While
            End If
            ' Sorts descending and takes ten to keep the largest clients, then sorts ascending so
            ' the largest is plotted last. The field now points to this new table, and the padding
            ' stays in it.
            dt_Amount.DefaultView.Sort = "Amount DESC"
            dt_Amount = dt_Amount.DefaultView.ToTable
            dt_Amount = dt_Amount.AsEnumerable.Take(10).CopyToDataTable()
            dt_Amount.DefaultView.Sort = "Amount ASC"
            dt_Amount = dt_Amount.DefaultView.ToTable
            Dim incr As Integer = 1
            For Each dRow As DataRow In dt_Amount.Rows
                If incr > 10 Then
                    Exit For
                End If
                SalesChart.Series("Series1").Points.AddXY(0, Val(dRow("Amount")))
                SalesChart.Series("Series1").YValueMembers = Val(dRow("Amount"))
                ' Padding rows get empty labels. Names longer than 20 characters are cut to 20 and
                ' end in "...", so every label stays short.
                If dRow("Type").ToString() = "" Then
                    SalesChart.Series("Series1").Points(cnt).Label = ""
                Else
                    If dRow("Type").ToString().Length > 20 Then
                        SalesChart.Series("Series1").Points(cnt).Label = dRow("Type").ToString.Substring(0, 20) & "... : " & rp & " " & Val(dRow("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        SalesChart.Series("Series1").Points(cnt).Label = dRow("Type").ToString & " : " & rp & " " & Val(dRow("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                    End If
                End If
                cnt = cnt + 1
                incr = incr + 1
            Next
        Else 'Monthwise
            Dim cnt As Integer = 0
            Dim cntdt = dt_Month.Rows.Count
            If cntdt <= 0 Then
                Exit Sub
            End If
            ' dt_Month already holds 12 rows after a search, so this padding loop normally adds
            ' nothing.
            Dim sth As Integer = 12 - cntdt
            While cntdt <> 12
                dt_Month.Rows.Add("", 0)
                cntdt = cntdt + 1
            End While
            ' Descending month number puts Dec first and Jan last in point order.
            dt_Month.DefaultView.Sort = "MonthCount DESC"
            dt_Month = dt_Month.DefaultView.ToTable()
            For Each dRow As DataRow In dt_Month.Rows
                SalesChart.Series("Series1").Points.AddXY(0, Val(dRow("Amount")))
                SalesChart.Series("Series1").YValueMembers = Val(dRow("Amount"))
                If dRow("Type").ToString() = "" Then
                    SalesChart.Series("Series1").Points(cnt).Label = ""
                Else
                    If dRow("Type").ToString().Length > 20 Then
                        SalesChart.Series("Series1").Points(cnt).Label = dRow("Type").ToString.Substring(0, 20) & "... : " & rp & " " & Val(dRow("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        SalesChart.Series("Series1").Points(cnt).Label = dRow("Type").ToString & " : " & rp & " " & Val(dRow("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                    End If
                End If
                cnt = cnt + 1
            Next
        End If
        ' Recomputes the automatic axis range for the new set of points.
        SalesChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Switches to the top-client chart and highlights the active label. The chart is redrawn only
    ''' while idle, because the worker is rebuilding the source tables during a search.
    ''' </summary>
    Private Sub btntopwise_Click(sender As Object, e As EventArgs) Handles CategoryLabel.Click
        clr = "1"
        MonthLabel.BackColor = Color.FromArgb(224, 224, 224)
        MonthLabel.ForeColor = Color.Black
        CategoryLabel.BackColor = Color.FromArgb(25, 118, 210)
        CategoryLabel.ForeColor = Color.White
        If SearchWorker.IsBusy = False Then
            BindChart()
        End If
    End Sub

    ''' <summary>
    ''' Switches to the month chart, the same way as the top-client handler.
    ''' </summary>
    Private Sub btnmonthwise_Click(sender As Object, e As EventArgs) Handles MonthLabel.Click
        clr = "2"
        CategoryLabel.BackColor = Color.FromArgb(224, 224, 224)
        CategoryLabel.ForeColor = Color.Black
        MonthLabel.BackColor = Color.FromArgb(25, 118, 210)
        MonthLabel.ForeColor = Color.White
        If SearchWorker.IsBusy = False Then
            BindChart()
        End If
    End Sub


    ''' <summary>
    ''' The quick-range handlers set both pickers and search. RunSearch takes .Date, so the time of
    ''' day from Now is dropped.
    ''' </summary>
    Private Sub btnToday_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click

        FromPicker.Value = Now
        UptoPicker.Value = Now

        RunSearch()
    End Sub

    Private Sub btnYesterday_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UptoPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        RunSearch()
    End Sub

    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles Days7Label.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UptoPicker.Value = Now
        RunSearch()
    End Sub

    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles Days30Label.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        RunSearch()
    End Sub


    ''' <summary>
    ''' Writes the 1-based row number into cell 0 at paint time, so the numbering follows the grid's
    ''' current order after a sort. The write happens only when the value differs, so repaints do
    ''' not keep rewriting the cell.
    ''' </summary>
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub


    ''' <summary>
    ''' Enter in the keyword box runs the same path as the search button. Handled stops the key from
    ''' being processed further.
    ''' </summary>
    Private Sub KeywordBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same steps as RunSearch: it captures the inputs and starts the worker only when it is idle.
    ''' </summary>
    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        If SearchWorker.IsBusy = False Then
            LoadingPicture.Visible = True
            NoRecordsPicture.Visible = False
            ResultsGrid.Visible = False
            keyword = Trim(KeywordBox.Text)
            dt1 = FromPicker.Value.Date
            dt2 = UptoPicker.Value.Date
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Restores the defaults from Load and searches again; an empty keyword matches all rows.
    ''' </summary>
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        TypeCombo.SelectedIndex = 0
        KeywordBox.Text = ""
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        dt1 = FromPicker.Value.Date
        dt2 = UptoPicker.Value.Date
        RunSearch()

    End Sub

    Private Sub SalesReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Closing during a search is cancelled and the form disabled, and RunWorkerCompleted closes it
    ''' later. DoWork never checks CancellationPending, so the close waits until the query finishes.
    ''' </summary>
    Private Sub SalesReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SearchWorker.IsBusy = True Then
            formClosingPending = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The selected item text is used directly as the InvoiceType filter value, and "All" turns the
    ''' filter off.
    ''' </summary>
    Private Sub TypeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeCombo.SelectedIndexChanged
        cbtype = TypeCombo.SelectedItem
    End Sub

    ''' <summary>
    ''' Restrictions apply only when admin mode is on and the export role is missing. Copying from
    ''' the grid is then blocked and the export buttons are disabled through readOnlyPrivilege.
    ''' </summary>
    Private Sub SalesReportForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = False Then
        ElseIf AccessControl.IsRoleValid("report.export") = False Then
            ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            readOnlyPrivilege = True
            InfoTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
            InfoTip.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
            InfoTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            InfoTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
        End If
        KeywordBox.Focus()
    End Sub

    ''' <summary>
    ''' The PDF, email and print handlers differ only in their prompt and in the action string
    ''' passed to exportprintemail. No is the default button, so pressing Enter cancels.
    ''' </summary>
    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        If readOnlyPrivilege = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        exportprintemail("EXPORT")
    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If readOnlyPrivilege = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        exportprintemail("EMAIL")
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If readOnlyPrivilege = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        exportprintemail("PRINT")
    End Sub

    ''' <summary>
    ''' Builds an RDLC report with the header data as DataSet1 and dtc as DataSet2. It hands the
    ''' report to InvoicePrinter2 with the action and a temp file path, then shows the outcome.
    ''' </summary>
    Private Sub exportprintemail(option1 As String)

        If SearchWorker.IsBusy = True Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Rebuilds dtc if a search or a sort has happened since the last build, so the report
        ' matches the grid.
        TopPaidClients()
        If dtc.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        dt = BillingData.GetHeaderPrintData("")
        Dim reportLV As LocalReport = New LocalReport()
        Try
            reportLV.DataSources.Add(New ReportDataSource("DataSet1", dt))
            reportLV.DataSources.Add(New ReportDataSource("DataSet2", dtc))
            reportLV.ReportEmbeddedResource = "ZalvoVia.rptsaleinvoicereport.rdlc"
            Dim txttitle As String = "SALE INVOICES REPORT"

            Dim rptparanameFrom As New ReportParameter("documentTitle", txttitle)
            Dim rptparanameTo As New ReportParameter("timePeriod", "From " + Format(dt1, "dd-MM-yyyy") + " to " + Format(dt2, "dd-MM-yyyy"))
            ' Parameters are matched by name, so their order in the array does not matter.
            Dim paramsTitle As ReportParameter() = {rptparanameTo, rptparanameFrom}
            reportLV.SetParameters(paramsTitle)

            Dim pdfbasePath As String = String.Empty
            ' A dedicated folder under the user's temp path is deleted and recreated on every run,
            ' so only this report's file is left in it.
            pdfbasePath = IO.Path.Combine(IO.Path.GetTempPath(), "ZalvoVia")
            If Not IO.Directory.Exists(pdfbasePath) Then
                IO.Directory.CreateDirectory(pdfbasePath)
            Else
                IO.Directory.Delete(pdfbasePath, True)
                IO.Directory.CreateDirectory(pdfbasePath)
            End If

            ' File name is "Sales_" plus both dates as dd_MM_yyyy and ".pdf", since dashes are
            ' swapped for underscores.
            Dim str As String = Format(dt1, "dd-MM-yyyy").Replace("-", "_")
            Dim str1 As String = Format(dt2, "dd-MM-yyyy").Replace("-", "_")
            Dim pdf1 As String = "Sales_" & str & "_to_" & str1 & ".pdf"
            path = pdfbasePath & "\" & pdf1

            Dim result As String = InvoicePrinter2.HandleReportAction(option1, pdfbasePath, pdf1, path, reportLV, "", "")
            Me.Cursor = Cursors.Default
            ' Only these three result strings are handled, and any other value shows no message. A
            ' success message appears only for EXPORT, because print and email need no
            ' confirmation.
            Select Case result
                Case "SUCCESS"
                    If option1 = "EXPORT" Then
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
        Finally
            ' The report is disposed on every path, including after an exception.
            reportLV.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Writes dtc to an .xlsx file with EPPlus, saves it where the user picks and opens it with the
    ''' associated application. The checks run in order: permission, then idle worker, then
    ''' non-empty data, then confirmation.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If readOnlyPrivilege = True Then
            Exit Sub
        End If
        If SearchWorker.IsBusy = True Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        TopPaidClients()
        If dtc.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim res = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If res = DialogResult.No Then
            Exit Sub
        End If

        Try
            Dim newFile1 = New ExcelPackage()
            Dim ws1 = newFile1.Workbook.Worksheets.Add("Sales")

            ' LoadFromDataTable with headers writes Col1 to Col8 in row 1, and the lines below
            ' replace those headers with readable ones.
            ws1.Cells("A1").LoadFromDataTable(dtc, True)
            ws1.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            ' Widths and alignments follow dtc's column order: serial, type, date, invoice number,
            ' customer, contact, total (right-aligned), remarks.
            ws1.Column(1).Width = 10
            ws1.Column(2).Width = 15
            ws1.Column(3).Width = 15
            ws1.Column(3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
            ws1.Column(4).Width = 15
            ws1.Column(4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
            ws1.Column(5).Width = 40
            ws1.Column(5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
            ws1.Column(6).Width = 20
            ws1.Column(6).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
            ws1.Column(7).Width = 20
            ws1.Column(7).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Right
            ws1.Column(8).Width = 60
            ws1.Column(8).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
            'format headers
            ws1.Cells("A1").Value = "S.No."
            ws1.Cells("B1").Value = "Type"
            ws1.Cells("C1").Value = "Date"
            ws1.Cells("D1").Value = "Invoice No."
            ws1.Cells("E1").Value = "Customer Name"
            ws1.Cells("F1").Value = "Contact No."
            ws1.Cells("G1").Value = "Total Amount"
            ws1.Cells("H1").Value = "Remarks"

            ' A1:XFD1 covers the whole first row, up to the last column an .xlsx sheet allows, so
            ' the header style reaches the full row.
            Dim range1 = ws1.Cells("A1:XFD1")
            range1.Style.Font.Bold = True
            range1.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
            range1.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
            range1.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
            range1.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            Dim saveexc As New SaveFileDialog()
            Dim str As String = Format(dt1, "dd-MM-yyyy").Replace("-", "_")
            Dim str1 As String = Format(dt2, "dd-MM-yyyy").Replace("-", "_")
            ' The suggested name follows the same date pattern as the PDF file, without an
            ' extension.
            saveexc.FileName = "Sales_" & str & "_to_" & str1
            saveexc.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveexc.FilterIndex = 1
            If saveexc.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim newFile As IO.FileStream = IO.File.Create(saveexc.FileName)
                newFile.Close()
                ' The file is created and closed first, then its bytes are written in one call.
                ' Process.Start then opens it with the program associated with the file type.
                IO.File.WriteAllBytes(saveexc.FileName, newFile1.GetAsByteArray())
                newFile.Dispose()
                Me.Cursor = Cursors.Default
                Process.Start(saveexc.FileName)
            End If
            Me.Cursor = Cursors.Default

            range1.Dispose()
            ws1.Dispose()
            newFile1.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
