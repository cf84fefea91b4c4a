' Shows purchase bills for a date range, keyword and purchase type, totals them, charts them, and
' prints, emails or exports them. A search copies the filters from the controls into fields on the
' UI thread, then SearchWorker queries the SQL Server Compact database in the background. The
' worker collapses joined product lines into one row per purchase and fills the per-supplier
' totals, the per-month totals and a seven-column text table used for reports. When the worker
' completes, the grid, footer totals and chart are refreshed from those shared tables. Print, PDF
' and email go through an RDLC LocalReport, while Excel export builds an EPPlus worksheet from the
' same report table, which is rebuilt only after a search or grid sort marks it dirty.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class PurchaseReportForm

    Private _connectionString As String = BillingData.GetConnectionString()
    Private _connection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, prefixed to every footer total and chart label;
    ''' amounts are also grouped with en-IN rules, so 123456.5 shows as 1,23,456.50.
    ''' </summary>
    Private _currencySymbol As String = Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' One row per purchase, written by the background search and bound to ResultsGrid on
    ''' completion; its DefaultView carries the grid's sort order.
    ''' </summary>
    Private _searchResults As New DataTable
    ''' <summary>
    ''' Per-supplier totals (Type = supplier name). FillChart pads and trims this table in place, so
    ''' after the first chart draw it holds exactly ten rows.
    ''' </summary>
    Private _categoryTotals As New DataTable
    ''' <summary>
    ''' Always twelve rows, one per calendar month, rebuilt by each search for the month chart.
    ''' </summary>
    Private _monthTotals As New DataTable
    ''' <summary>
    ''' Report rows as preformatted strings in columns Col1..Col7, shared by the RDLC report
    ''' (DataSet2) and the Excel export.
    ''' </summary>
    Private _reportTable As New DataTable
    ''' <summary>
    ''' Set when the form is closed during a search; the completion handler then closes the form for
    ''' real.
    ''' </summary>
    Private _closeRequested As Boolean = False
    Private _grandTotal As Decimal = 0.0
    ''' <summary>
    ''' True when _reportTable no longer matches _searchResults or its current sort;
    ''' BuildReportTable clears it after rebuilding.
    ''' </summary>
    Private _reportTableDirty As Boolean = False
    ''' <summary>
    ''' Filter values are copied here before the worker starts, because DoWork runs off the UI
    ''' thread and cannot read the controls.
    ''' </summary>
    Private _searchKeyword As String = String.Empty
    Private _fromDate As Date
    Private _toDate As Date
    Private _purchaseType As String = String.Empty
    ''' <summary>
    ''' "1" draws supplier totals; FillChart treats any other value as month totals.
    ''' </summary>
    Private _chartMode As String = "1"
    Private _exportDisabled As Boolean = False

    ''' <summary>
    ''' Sets up defaults and table schemas but runs no search, so the form opens on the "no records"
    ''' picture until the user searches.
    ''' </summary>
    Private Sub PurchaseReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        '------------------------ Permission check start
        If UserRights.IsAllowed("billwise_purchase_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        '------------------------ Permission check end

        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker.Value = Now

        _fromDate = FromDatePicker.Value.Date
        _toDate = ToDatePicker.Value.Date

        ' Setting the index raises SelectedIndexChanged, which is what first fills _purchaseType
        ' for the query.
        TypeComboBox.SelectedIndex = 0

        LoadingPictureBox.Visible = False
        NoRecordsPictureBox.Visible = True
        ResultsGrid.Visible = False


        ' The column schemas are created once here; later searches only Clear the rows, so these
        ' must run before any search.
        Call CreateCategoryColumns()
        Call CreateMonthColumns()
        Call CreateReportColumns()
        TotalLabel.Text = "Total : " & Me._currencySymbol & " 0.00 "
    End Sub

    Private Sub CreateCategoryColumns()
        _categoryTotals.Columns.Add("Type", GetType(String))
        _categoryTotals.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub CreateMonthColumns()
        _monthTotals.Columns.Add("MonthCount", GetType(Integer))
        _monthTotals.Columns.Add("Type", GetType(String))
        _monthTotals.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub CreateReportColumns()
        _reportTable.Columns.Add("Col1", GetType(String))
        _reportTable.Columns.Add("Col2", GetType(String))
        _reportTable.Columns.Add("Col3", GetType(String))
        _reportTable.Columns.Add("Col4", GetType(String))
        _reportTable.Columns.Add("Col5", GetType(String))
        _reportTable.Columns.Add("Col6", GetType(String))
        _reportTable.Columns.Add("Col7", GetType(String))
    End Sub

    ''' <summary>
    ''' Single entry point for every search trigger; the picker dates are truncated to midnight so
    ''' both range bounds compare as whole days.
    ''' </summary>
    Public Sub RunSearch()
        ' A second search while one is running is refused rather than queued, since both would
        ' write the same shared tables.
        If SearchWorker.IsBusy <> True Then
            _fromDate = FromDatePicker.Value.Date
            _toDate = ToDatePicker.Value.Date
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            ResultsGrid.Visible = False
            _searchKeyword = Trim(KeywordTextBox.Text)
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It replaces _searchResults and rewrites the total and report
    ''' tables in place, so the UI must not read them until RunWorkerCompleted.
    ''' </summary>
    Private Sub SearchWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim query As String = String.Empty

        ' The keyword matches the supplier name, the bill number, or the name of any product on
        ' the bill; the left joins yield one row per product line, which the later ToTable call
        ' collapses. The text date uses CONVERT style 101 (mm/dd/yyyy), and the month totals
        ' depend on that format.
        query = "SELECT P.PurchaseType, P.PurchaseDate AS PurchaseDate1, P.PBillNo, S.CompanyName, P.TotalAmount, P.Remarks, P.SubTotal, P.CGST, P.SGST, P.IGST, P.PurchaseId, CONVERT(NVARCHAR(10), P.PurchaseDate, 101) AS PurchaseDate" & _
               " from SupplierRegister S, ProductPurchases P LEFT OUTER JOIN PurchaseParticulars PP ON P.Id = PP.PurchaseTranId LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId" & _
               " WHERE S.Id = P.SupplierId and P.Deleted = 0 and (S.CompanyName like @SearchWord OR P.PBillNo like @SearchWord OR PM.ProductName like @SearchWord) and"

        ' "All" is the combo item that drops the type filter; any other item must equal
        ' P.PurchaseType exactly.
        If _purchaseType = "All" Then
            query += " P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate Order By P.PurchaseDate ASC"
        Else
            query += " P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = @Type Order By P.PurchaseDate ASC"
        End If

        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand(query, connection)
                ' The keyword is wrapped as %keyword%, so an empty keyword becomes %% and matches
                ' every supplier name.
                command.Parameters.AddWithValue("@SearchWord", "%" & _searchKeyword & "%")
                command.Parameters.AddWithValue("FromDate", _fromDate)
                command.Parameters.AddWithValue("ToDate", _toDate)
                ' The Type value is always supplied; when the query has no @Type placeholder it is
                ' simply not referenced.
                command.Parameters.AddWithValue("Type", _purchaseType)
                Using adapter As New SqlCeDataAdapter(command)
                    _searchResults = New DataTable
                    adapter.Fill(_searchResults)
                End Using
            End Using
        End Using

        ' Distinct projection over all twelve columns: a bill that matched through three product
        ' lines arrives as three identical rows and leaves as one, so its TotalAmount is summed
        ' only once below.
        _searchResults = _searchResults.DefaultView.ToTable(True, "PurchaseType", "PurchaseDate1", "PBillNo", "CompanyName", "TotalAmount", "Remarks", "SubTotal", "CGST", "SGST", "IGST", "PurchaseId", "PurchaseDate")

        Dim sumValue As Object
        Dim supplierTotal As Decimal
        Dim monthTotal As Decimal
        _categoryTotals.Clear()
        supplierTotal = 0.0

        For Each row As DataRow In _searchResults.Rows
            ' Adds a supplier only on its first occurrence; Select returns nothing for an unseen
            ' name and IndexOf(Nothing) is -1. Quotes are doubled for the filter syntax, so O'Neil
            ' is matched as 'O''Neil'.
            If _categoryTotals.Rows.IndexOf(_categoryTotals.Select(String.Format("Type = '{0}'", row("CompanyName").ToString.Replace("'", "''"))).FirstOrDefault()) < 0 Then
                ' IIf evaluates both branches, so Compute always runs twice; a DBNull sum falls
                ' back to "0", which Val turns into 0.
                sumValue = IIf(IsDBNull(_searchResults.Compute("SUM(TotalAmount)", "CompanyName = '" & row("CompanyName").ToString.Replace("'", "''") & "'")), "0", _searchResults.Compute("SUM(TotalAmount)", "CompanyName = '" & row("CompanyName").ToString.Replace("'", "''") & "'"))
                supplierTotal = Val(sumValue)
                _categoryTotals.Rows.Add(row("CompanyName"), Math.Round(supplierTotal, 2))
            End If
        Next

        monthTotal = 0.0

        ' Walks months 1 to 12 so the month table always has twelve rows, including zero-amount
        ' months.
        Dim monthIndex As Integer = 1
        Dim monthName As String = String.Empty
        _monthTotals.Clear()
        Do While (monthIndex <= 12)
            If (monthIndex < 10) Then
                sumValue = IIf(IsDBNull(_searchResults.Compute("SUM(TotalAmount)", "Convert(PurchaseDate, 'System.String') LIKE '0" & monthIndex & "/*'")), "0", _searchResults.Compute("SUM(TotalAmount)", "Convert(PurchaseDate, 'System.String') LIKE '0" & monthIndex & "/*'"))
            Else
                sumValue = IIf(IsDBNull(_searchResults.Compute("SUM(TotalAmount)", "Convert(PurchaseDate, 'System.String') LIKE '" & monthIndex & "/*'")), "0", _searchResults.Compute("SUM(TotalAmount)", "Convert(PurchaseDate, 'System.String') LIKE '" & monthIndex & "/*'"))
            End If
            monthTotal = Val(sumValue)
            Select Case monthIndex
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
            _monthTotals.Rows.Add(monthIndex, monthName, Math.Round(monthTotal, 2))
            monthIndex += 1
        Loop

        ' Rebuilds the report table now, while still on the worker thread, so the export paths
        ' start from fresh rows.
        _reportTableDirty = True
        Call BuildReportTable()

    End Sub

    ''' <summary>
    ''' Runs back on the UI thread after DoWork finishes or throws.
    ''' </summary>
    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' A close requested mid-search is carried out now; the worker is no longer busy, so
        ' FormClosing lets this Close through.
        If _closeRequested = True Then
            Me.Close()
            _closeRequested = False
            Exit Sub
        End If

        LoadingPictureBox.Visible = False

        ' On failure the grid is hidden and _searchResults is not rebound, so the footers keep
        ' their previous values.
        If e.Error IsNot Nothing Then
            NoRecordsPictureBox.Visible = True
            ResultsGrid.Visible = False
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If _searchResults.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            ResultsGrid.Visible = True
        End If

        ' Columns are addressed by position, so changing the query's column order or the grid's
        ' designer columns changes which fields are formatted and hidden here.
        ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.RowTemplate.Height = 35
        ResultsGrid.DataSource = _searchResults
        ResultsGrid.ClearSelection()

        ResultsGrid.Columns(7).Visible = False
        ResultsGrid.Columns(8).Visible = False
        ResultsGrid.Columns(9).Visible = False
        ResultsGrid.Columns(10).Visible = False
        ResultsGrid.Columns(11).Visible = False
        ResultsGrid.Columns(12).Visible = False


        '------------- Total Bill Amount footer -----------------
        Dim total As Decimal
        total = 0.0
        ' An empty result sums to DBNull, which falls back to "0" and is converted to Decimal 0.
        total = IIf(IsDBNull(_searchResults.Compute("SUM(TotalAmount)", "")), "0", _searchResults.Compute("SUM(TotalAmount)", ""))
        TotalLabel.Text = "Total : " & Me._currencySymbol & " " & total.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))


        '------------ Amount before tax footer -------------
        total = IIf(IsDBNull(_searchResults.Compute("SUM(SubTotal)", "")), "0", _searchResults.Compute("SUM(SubTotal)", ""))
        AmountLabel.Text = "Amount : " & Me._currencySymbol & " " & total.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))


        '------------ Total Tax amount footer -------------
        Dim taxTotal As Decimal = 0.0

        ' Tax is the sum of the three tax columns, each null-guarded separately, so a column with
        ' only nulls adds zero.
        total = IIf(IsDBNull(_searchResults.Compute("SUM(CGST)", "")), "0", _searchResults.Compute("SUM(CGST)", ""))
        taxTotal = total
        total = IIf(IsDBNull(_searchResults.Compute("SUM(SGST)", "")), "0", _searchResults.Compute("SUM(SGST)", ""))
        taxTotal = taxTotal + total
        total = IIf(IsDBNull(_searchResults.Compute("SUM(IGST)", "")), "0", _searchResults.Compute("SUM(IGST)", ""))
        taxTotal = taxTotal + total
        TaxLabel.Text = "Tax : " & Me._currencySymbol & " " & taxTotal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))


        ' Called after every search, even with no rows, so an empty result still leaves the chart
        ' cleared.
        Call FormatChart()      'chart axes formatting
        Call FillChart()      'chart based on category/month wise

    End Sub

    ''' <summary>
    ''' Flattens _searchResults into display strings, numbered 1, 2, 3 in the current view order;
    ''' does nothing while the table is not dirty.
    ''' </summary>
    Private Sub BuildReportTable()
        If _reportTableDirty = True Then

            Dim serialNo As Integer = 1
            Dim purchaseType As String = String.Empty
            Dim purchaseDate As String = String.Empty
            Dim billNo As String = String.Empty
            Dim supplierName As String = String.Empty
            Dim totalAmount As String = String.Empty
            Dim remarks As String = String.Empty

            _reportTable.Clear()

            ' DefaultView.ToTable keeps the sort the user applied by clicking a grid header, so
            ' printed and exported rows follow the on-screen order.
            For Each row As DataRow In _searchResults.DefaultView.ToTable.Rows
                purchaseType = row("PurchaseType").ToString
                ' Uses the real date column rather than the mm/dd/yyyy text, producing a dd-MMM-yy
                ' value.
                purchaseDate = Format(CDate(row("PurchaseDate1")), "dd-MMM-yy")
                billNo = row("PBillNo").ToString
                supplierName = row("CompanyName").ToString
                ' The amount is stored as en-IN text, so the report and Excel receive a formatted
                ' string rather than a number.
                totalAmount = CDec(Val(row("TotalAmount").ToString)).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                remarks = row("Remarks").ToString
                _reportTable.Rows.Add(serialNo, purchaseType, purchaseDate, billNo, supplierName, totalAmount, remarks)
                serialNo += 1
            Next

            _reportTableDirty = False

        End If
    End Sub

    ''' <summary>
    ''' A header-click sort changes the view order, so the report must be rebuilt before the next
    ''' print or export.
    ''' </summary>
    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        _reportTableDirty = True
    End Sub

    ''' <summary>
    ''' Hides gridlines, axis lines, labels and tick marks, so only the bars and their labels remain
    ''' visible.
    ''' </summary>
    Private Sub FormatChart()

        SummaryChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        SummaryChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        SummaryChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        SummaryChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        SummaryChart.ChartAreas(0).AxisX.LineWidth = 0
        SummaryChart.ChartAreas(0).AxisY.LineWidth = 0
        SummaryChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        SummaryChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        SummaryChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        SummaryChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        SummaryChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        SummaryChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

    End Sub

    ''' <summary>
    ''' Redraws Series1 from the total table selected by _chartMode. With no rows it exits after
    ''' clearing the points, leaving the chart empty.
    ''' </summary>
    Private Sub FillChart()

        SummaryChart.Series("Series1").Points.Clear()

        If _chartMode = "1" Then
            Dim pointIndex As Integer = 0
            Dim rowCount As Integer = _categoryTotals.Rows.Count

            If rowCount > 0 Then

                ' Pads to ten rows with blank, zero-amount entries so the chart always has ten
                ' slots; with 3 suppliers, 7 blank rows are added and get empty labels.
                Dim missingRows As Integer = 10 - rowCount
                If rowCount < 10 Then
                    While rowCount <> 10
                        _categoryTotals.Rows.Add("", 0)
                        rowCount += 1
                    End While
                End If

                ' Sorts descending, keeps the top ten, then re-sorts ascending so the largest
                ' supplier is plotted last. With 15 suppliers only the top ten survive, and the
                ' table itself is replaced, so switching tabs redraws the same ten.
                _categoryTotals.DefaultView.Sort = "Amount DESC"
                _categoryTotals = _categoryTotals.DefaultView.ToTable
                _categoryTotals = (From chartRow In _categoryTotals Take 10).CopyToDataTable
                _categoryTotals.DefaultView.Sort = "Amount ASC"
                _categoryTotals = _categoryTotals.DefaultView.ToTable

                rowCount = 0
                For Each chartRow As DataRow In _categoryTotals.Rows
                    If rowCount > 10 Then
                        Exit For
                    End If
                    SummaryChart.Series("Series1").Points.AddXY(0, Val(chartRow("Amount")))
                    SummaryChart.Series("Series1").YValueMembers = Val(chartRow("Amount"))
                    If chartRow("Type").ToString = "" Then
                        SummaryChart.Series("Series1").Points(pointIndex).Label = ""
                    ElseIf chartRow("Type").ToString.Length > 20 Then
                        SummaryChart.Series("Series1").Points(pointIndex).Label = chartRow("Type").ToString.Substring(0, 20) & "... : " & _currencySymbol & " " & Val(chartRow("Amount")).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        SummaryChart.Series("Series1").Points(pointIndex).Label = chartRow("Type").ToString & " : " & _currencySymbol & " " & Val(chartRow("Amount")).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If

                    pointIndex += 1
                    rowCount += 1
                Next
            Else
                Exit Sub
            End If
        Else
            Dim monthPointIndex As Integer = 0
            Dim monthRowCount As Integer = _monthTotals.Rows.Count

            If monthRowCount > 0 Then
                Dim missingMonths As Integer = 12 - monthRowCount
                ' DoWork always leaves twelve month rows, so this padding does not run after a
                ' normal search.
                While monthRowCount <> 12
                    _monthTotals.Rows.Add("", 0)
                    monthRowCount += 1
                End While

                ' Sorting by month number descending adds December first and January last.
                _monthTotals.DefaultView.Sort = "MonthCount DESC"
                _monthTotals = _monthTotals.DefaultView.ToTable

                For Each monthRow As DataRow In _monthTotals.Rows
                    SummaryChart.Series("Series1").Points.AddXY(0, Val(monthRow("Amount")))
                    SummaryChart.Series("Series1").YValueMembers = Val(monthRow("Amount"))
                    If monthRow("Type").ToString = "" Then
                        SummaryChart.Series("Series1").Points(monthPointIndex).Label = ""
                    ElseIf monthRow("Type").ToString.Length > 20 Then
                        SummaryChart.Series("Series1").Points(monthPointIndex).Label = monthRow("Type").ToString.Substring(0, 20) & "... : " & _currencySymbol & " " & Val(monthRow("Amount")).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        SummaryChart.Series("Series1").Points(monthPointIndex).Label = monthRow("Type").ToString & " : " & _currencySymbol & " " & Val(monthRow("Amount")).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If

                    monthPointIndex += 1
                Next
            Else
                Exit Sub
            End If
        End If

        ' Lets the chart recompute its automatic axis ranges for the new point values.
        SummaryChart.ResetAutoValues()

    End Sub

    ''' <summary>
    ''' Switching tabs redraws from the stored tables without re-querying; during a search the
    ''' redraw is skipped because the worker is rewriting those tables, and the completion handler
    ''' draws the chart afterwards.
    ''' </summary>
    Private Sub CategoryTab_Click(sender As Object, e As EventArgs) Handles CategoryTab.Click
        _chartMode = "1"
        MonthTab.BackColor = Color.FromArgb(224, 224, 224)
        MonthTab.ForeColor = Color.Black
        CategoryTab.BackColor = Color.FromArgb(25, 118, 210)
        CategoryTab.ForeColor = Color.White
        If Not SearchWorker.IsBusy Then Call FillChart()
    End Sub

    Private Sub MonthTab_Click(sender As Object, e As EventArgs) Handles MonthTab.Click
        _chartMode = "2"
        CategoryTab.BackColor = Color.FromArgb(224, 224, 224)
        CategoryTab.ForeColor = Color.Black
        MonthTab.BackColor = Color.FromArgb(25, 118, 210)
        MonthTab.ForeColor = Color.White
        If Not SearchWorker.IsBusy Then Call FillChart()
    End Sub

    ''' <summary>
    ''' The preset labels only set the pickers; RunSearch then reads them and truncates both values
    ''' to whole days.
    ''' </summary>
    Private Sub TodayLabel_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        FromDatePicker.Value = Now
        ToDatePicker.Value = Now
        Call RunSearch()
    End Sub

    Private Sub YesterdayLabel_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        Call RunSearch()
    End Sub

    Private Sub Last7DaysLabel_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        Call RunSearch()
    End Sub

    Private Sub Last30DaysLabel_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker.Value = Now
        Call RunSearch()
    End Sub

    ''' <summary>
    ''' Writes the 1-based display position into column 0 for each painted row, so the numbering
    ''' follows the current sort. The value is written only when it differs, so an already-correct
    ''' cell is left untouched.
    ''' </summary>
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        Call RunSearch()
    End Sub

    Private Sub PurchaseReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        TypeComboBox.SelectedIndex = 0
        KeywordTextBox.Text = ""
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker.Value = Now
        _fromDate = FromDatePicker.Value.Date
        _toDate = ToDatePicker.Value.Date
        Call RunSearch()
    End Sub

    ''' <summary>
    ''' Closing during a search is deferred: the close is cancelled and the form disabled until
    ''' RunWorkerCompleted closes it. DoWork never checks CancellationPending, so the query still
    ''' runs to the end first.
    ''' </summary>
    Private Sub PurchaseReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If SearchWorker.IsBusy = True Then
            _closeRequested = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, export is turned off: single-cell selection
    ''' and disabled clipboard copying stop grid data from being copied out, and _exportDisabled
    ''' makes every export handler return at once.
    ''' </summary>
    Private Sub PurchaseReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        KeywordTextBox.Focus()
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                _exportDisabled = True
                ToolTip.SetToolTip(Me.ExcelPictureBox, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(Me.PdfPictureBox, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(Me.EmailPictureBox, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(Me.PrintPictureBox, "This feature is not available in the Lite Edition.")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Holds the selected item text, which DoWork compares with "All" to decide whether to filter
    ''' by type.
    ''' </summary>
    Private Sub TypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        _purchaseType = CType(TypeComboBox.SelectedItem, String)
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the button, so it follows the same busy check in RunSearch.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' PDF, print and email all share PrintOrExport and differ only in the action string passed to
    ''' the report helper.
    ''' </summary>
    Private Sub PdfPictureBox_Click(sender As Object, e As EventArgs) Handles PdfPictureBox.Click
        If _exportDisabled = True Then Exit Sub

        Dim confirmResult As DialogResult = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If confirmResult = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            Call PrintOrExport("EXPORT")
        End If
    End Sub

    Private Sub PrintPictureBox_Click(sender As Object, e As EventArgs) Handles PrintPictureBox.Click

        If _exportDisabled = True Then Exit Sub


        Dim confirmResult As DialogResult = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If confirmResult = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            Call PrintOrExport("PRINT")
        End If
    End Sub

    Private Sub EmailPictureBox_Click(sender As Object, e As EventArgs) Handles EmailPictureBox.Click

        If _exportDisabled = True Then Exit Sub


        Dim confirmResult As DialogResult = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If confirmResult = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            Call PrintOrExport("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' Header rows for the report, refilled on each print or export and bound as DataSet1.
    ''' </summary>
    Dim _headerData As New DataTable
    ''' <summary>
    ''' Full path of the last generated PDF inside the temp folder.
    ''' </summary>
    Dim _reportFilePath As String = String.Empty
    ''' <summary>
    ''' Needs a finished search: it refuses while the worker is busy and when the rebuilt report
    ''' table is empty. The data source names DataSet1 and DataSet2 and the two parameter names must
    ''' match the embedded report definition.
    ''' </summary>
    Private Sub PrintOrExport(ByVal action As String)

        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        BuildReportTable()

        If _reportTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        _headerData = BillingData.GetHeaderPrintData("")

        Dim report As New LocalReport
        Try
            report.DataSources.Add(New ReportDataSource("DataSet1", _headerData))
            report.DataSources.Add(New ReportDataSource("DataSet2", _reportTable))
            report.ReportEmbeddedResource = "ZalvoVia.rptpurchasebillsreport.rdlc"
            Dim titleParameter As New ReportParameter("documentTitle", "PURCHASE BILLS REPORT")
            ' The period text shows the dates captured at the last search, not what the pickers
            ' show now.
            Dim periodParameter As New ReportParameter("timePeriod", "From " & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy"))
            Dim parameters As ReportParameter() = {periodParameter, titleParameter}
            report.SetParameters(parameters)

            Dim tempFolder As String = String.Empty
            tempFolder = Path.Combine(Path.GetTempPath(), "ZalvoVia")
            ' The temp folder is wiped and recreated on every call, so a file left by an earlier
            ' print or export is removed first. If a file in it is still open, the folder is kept.
            If Not Directory.Exists(tempFolder) Then
                Directory.CreateDirectory(tempFolder)
            Else
                Try
                    Directory.Delete(tempFolder, True)
                Catch ioEx As IOException
                End Try
                Directory.CreateDirectory(tempFolder)
            End If

            Dim fromText As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim toText As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
            ' The file name follows the pattern Purchases_dd_MM_yyyy_to_dd_MM_yyyy.pdf, with
            ' dashes turned into underscores.
            Dim fileName As String = "Purchases_" & fromText & "_to_" & toText & ".pdf"
            _reportFilePath = tempFolder & "\" & fileName

            ' The helper carries out the action and reports back by string; only "SUCCESS",
            ' "INVALID" and "FILE IN USE" get a response here, and success is announced only for
            ' EXPORT.
            Dim result As String = InvoicePrinter2.HandleReportAction(action, tempFolder, fileName, _reportFilePath, report, "", "")
            report.Dispose()

            Me.Cursor = Cursors.Default
            If result = "SUCCESS" Then
                If action = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf result = "FILE IN USE" Then
                MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            report.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Unlike the other exports, this checks busy state and data before asking for confirmation,
    ''' and it writes the workbook from _reportTable directly without the RDLC report.
    ''' </summary>
    Private Sub ExcelPictureBox_Click(sender As Object, e As EventArgs) Handles ExcelPictureBox.Click

        If _exportDisabled = True Then Exit Sub

        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        BuildReportTable()

        If _reportTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            Dim confirmResult As DialogResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If confirmResult = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                Try
                    Dim package As New ExcelPackage()
                    Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Purchases")
                    ' LoadFromDataTable writes the Col1..Col7 header names into row 1; they are
                    ' overwritten with readable titles below.
                    sheet.Cells("A1").LoadFromDataTable(_reportTable, True)
                    sheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                    sheet.Column(1).Width = 10
                    sheet.Column(2).Width = 15
                    sheet.Column(3).Width = 15
                    sheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    sheet.Column(4).Width = 15
                    sheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    sheet.Column(5).Width = 40
                    sheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    sheet.Column(6).Width = 20
                    sheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Column(7).Width = 60
                    sheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    sheet.Cells("A1").Value = "S.No."
                    sheet.Cells("B1").Value = "Type"
                    sheet.Cells("C1").Value = "Date"
                    sheet.Cells("D1").Value = "Bill No."
                    sheet.Cells("E1").Value = "Supplier"
                    sheet.Cells("F1").Value = "Total Amount"
                    sheet.Cells("G1").Value = "Remarks"
                    ' A1:XFD1 spans the whole first row (XFD is the last worksheet column), so the
                    ' header style covers every column.
                    Dim headerRange As ExcelRange = sheet.Cells("A1:XFD1")
                    headerRange.Style.Font.Bold = True
                    headerRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    headerRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    headerRange.Style.Fill.PatternType = ExcelFillStyle.Solid
                    headerRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    Dim saveDialog As New SaveFileDialog()
                    Dim fromText As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim toText As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
                    saveDialog.FileName = "Purchases_" & fromText & "_to_" & toText
                    saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    saveDialog.FilterIndex = 1
                    If saveDialog.ShowDialog() = DialogResult.OK Then
                        ' File.Create truncates any existing file; WriteAllBytes then writes the
                        ' full workbook over it.
                        Dim stream As FileStream = File.Create(saveDialog.FileName)
                        stream.Close()
                        File.WriteAllBytes(saveDialog.FileName, package.GetAsByteArray)
                        stream.Dispose()
                        Me.Cursor = Cursors.Default
                        ' Opens the saved file in whatever application is registered for its
                        ' extension.
                        Process.Start(saveDialog.FileName)
                    End If
                    Me.Cursor = Cursors.Default
                    headerRange.Dispose()
                    sheet.Dispose()
                    package.Dispose()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    ' Any failure from building, saving or opening the workbook ends here with the
                    ' helper's generic message.
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Me.Cursor = Cursors.Default
            End If
        End If


    End Sub

End Class
