' Shows staff commissions for a date range, optionally for one employee, as a grid, a bar chart of
' per-employee totals and summary labels, and exports them as PDF, print, email or Excel. A search
' click checks the staff text and copies the picker dates into fields. SearchWorker then queries
' on a background thread and builds per-employee chart totals. The completed handler binds the
' rows to the grid, computes totals and draws the chart. Every export path reads dtCSVData, a
' formatted string copy of the results that is rebuilt only when a new search or a grid sort sets
' IsDataChanged.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml

Public Class StaffCommissionReportForm
    ''' <summary>
    ''' Connection string shared by the combo-box load and the background search; the worker opens
    ''' its own connection from it instead of using sqlcon.
    ''' </summary>
    Private dbcon As String = BillingData.GetConnectionString()

    ''' <summary>
    ''' Used only by GetEmpCode on the UI thread, opened and closed around its single fill.
    ''' </summary>
    Dim sqlcon As New SqlCeConnection(dbcon)

    'defining datatable
    Dim dt As DataTable
    ''' <summary>
    ''' Export and print rows: ten string columns holding the serial, employee id, name, date,
    ''' invoice, client, description, amount, final amount and commission, already formatted for
    ''' display.
    ''' </summary>
    Dim dtCSVData As New DataTable
    ''' <summary>
    ''' One row per employee whose commission total in the search is positive; the worker fills it
    ''' and BindDataIntoChart pads, sorts and replaces it.
    ''' </summary>
    Dim dtCSVDataForChart As New DataTable

    'thread cancellation globals
    Dim IsCloseRequested As Boolean = False

    ''' <summary>
    ''' Currency symbol used only in chart labels; the total labels use Defaults.CurrencySymbol
    ''' instead.
    ''' </summary>
    Dim currencySymbolIndian As String = CultureInfo.CreateSpecificCulture("hi-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Set by the search click, read by the worker to choose the filtered query, and cleared after
    ''' every completed search, so a blank combo box means all staff.
    ''' </summary>
    Dim SelectedEmpId As String = String.Empty
    ''' <summary>
    ''' Holds the from-date, date part only, captured on the UI thread; the worker, the report
    ''' parameter and both export file names read it.
    ''' </summary>
    Dim dtChartData As DateTime
    ''' <summary>
    ''' Holds the to-date, captured together with dtChartData.
    ''' </summary>
    Dim dtViewReportData As DateTime

    'is data changed
    Dim IsDataChanged As Boolean = False

    'is print/export disabled
    Dim PrintAllOrExportDisabled As Boolean = False

    ''' <summary>
    ''' Header rows for the report's DataSet1, reloaded on each PDF, print or email.
    ''' </summary>
    Dim dtmain2 As New DataTable
    ''' <summary>
    ''' Full path of the last PDF built by reportexport.
    ''' </summary>
    Dim FullPdfPath As String = String.Empty

    ''' <summary>
    ''' Load checks view rights before any query runs; on denial the form closes and nothing is
    ''' loaded.
    ''' </summary>
    Private Sub frmreportstaffcommissions_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If UserRights.IsAllowed("staff_commission_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        'set from date to first day and to date to last day of current month
        FromDatePicker.Value = AppUtilities.GetFirstDayOfMonth(Now)
        ' The starting range is the current month, the same range Reset restores.
        ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now)

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False


        ' The combo box must be filled and its text cleared before the first search, because the
        ' search click reads that text to decide whether to filter by staff.
        GetEmpCode()

        ' Columns are added only here; later code clears rows only, and adding a column name that
        ' already exists would throw.
        CreateColumnsForDataTable()
        CreateColumnsForDataTableCommission()

        ' Runs the first search through the same checks as a user click.
        btnsearch_Click(SearchButton, EventArgs.Empty)
    End Sub


    'creates the columns in datatable
    Private Sub CreateColumnsForDataTable()

        dtCSVData.Columns.Add("Col1", GetType(String))
        dtCSVData.Columns.Add("Col2", GetType(String))
        dtCSVData.Columns.Add("Col3", GetType(String))
        dtCSVData.Columns.Add("Col4", GetType(String))
        dtCSVData.Columns.Add("Col5", GetType(String))
        dtCSVData.Columns.Add("Col6", GetType(String))
        dtCSVData.Columns.Add("Col7", GetType(String))
        dtCSVData.Columns.Add("Col8", GetType(String))
        dtCSVData.Columns.Add("Col9", GetType(String))
        dtCSVData.Columns.Add("Col10", GetType(String))

    End Sub

    Private Sub CreateColumnsForDataTableCommission()

        ' Amount is Decimal so that the ascending sort in BindDataIntoChart compares numbers, not
        ' text.
        dtCSVDataForChart.Columns.Add("EmpId", GetType(String))
        dtCSVDataForChart.Columns.Add("EmpName", GetType(String))
        dtCSVDataForChart.Columns.Add("Amount", GetType(Decimal))

    End Sub


    'Read the emp id
    Private Sub GetEmpCode()

        Dim sdaEmpCode As SqlCeDataAdapter
        Dim dbDataSetEmpCode As DataSet
        Dim sqlCommandEmpCode As SqlCeCommand
        dbDataSetEmpCode = New DataSet
        Dim sqlQuery As String

        'get emp code
        sqlQuery = Nothing
        ' The display text puts the id in parentheses after the name, and the search click relies
        ' on those parentheses to get the id back; highest Id comes first.
        sqlQuery = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where Deleted = 0 order by Id desc"

        sqlcon.Open()
        sqlCommandEmpCode = New SqlCeCommand(sqlQuery, sqlcon)
        sdaEmpCode = New SqlCeDataAdapter
        sdaEmpCode.SelectCommand = sqlCommandEmpCode
        sdaEmpCode.Fill(dbDataSetEmpCode)
        sdaEmpCode.Dispose()
        sqlCommandEmpCode.Dispose()
        sqlcon.Close()

        'set the datasource for combobox
        StaffComboBox.DataSource = dbDataSetEmpCode.Tables(0)
        StaffComboBox.ValueMember = "EmpId"
        StaffComboBox.DisplayMember = "EmpName"
        'set it to nothing - no default selection
        StaffComboBox.Text = ""

    End Sub


    'SEARCH CLICK
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' Blank text means every employee; SelectedEmpId is already empty because each completed
        ' search clears it.
        If Trim(StaffComboBox.Text) = "" Then
            'no filter required
        Else
            'staff text entered in the combobox. check if it contains employee id within ()
            If Not StaffComboBox.Text.Contains("(") Or Not StaffComboBox.Text.Contains(")") Then
                ' Typed text without both parentheses can't carry an id, so the search stops
                ' before any query.
                MessageBox.Show("Invalid Staff!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StaffComboBox.Focus()
                Exit Sub
            End If

            ' An empty id from the helper is rejected the same way as missing parentheses.
            SelectedEmpId = AppUtilities.GetEmployeeIdFromText(Trim(StaffComboBox.Text))
            If SelectedEmpId = String.Empty Then
                MessageBox.Show("Invalid Staff!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StaffComboBox.Focus()
                Exit Sub
            End If
        End If

        ' The dates are copied into fields here because the worker runs off the UI thread and does
        ' not read the pickers; .Date drops the time of day.
        dtChartData = FromDatePicker.Value.Date
        dtViewReportData = ToDatePicker.Value.Date
        StartSearch()

    End Sub

    Public Sub StartSearch()
        ' Only one search runs at a time; a click while the worker is busy gets a message and is
        ' not queued.
        If SearchWorker.IsBusy <> True Then

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Runs on a background thread and touches no controls; its inputs are SelectedEmpId and the
    ''' two date fields set before RunWorkerAsync.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork

        ' The search fills its own table, which the completed handler takes over on the UI thread.
        Dim searchResult As New DataTable

        Dim command As String = String.Empty

        ' Both queries inner-join SaleInvoices through InvTranId, so a commission without a
        ' matching invoice is dropped. They left-join EmployeeRegister, so a commission whose
        ' employee is missing still appears, with null id and name. Newest commission rows come
        ' first.
        If SelectedEmpId <> String.Empty Then
            command = "SELECT E.EmpId, E.EmpName, SC.TranDate, SC.InvoiceNo, S.ClientName, SC.Description, SC.Amount, SC.CommissionEarned, SC.FinalAmt from SaleInvoices S, StaffCommissions SC LEFT OUTER JOIN EmployeeRegister E ON SC.EmpId = E.EmpId where SC.EmpId = @EmpId and S.Id = SC.InvTranId and SC.Deleted = 0 and SC.TranDate >= @From and SC.TranDate <= @To Order By SC.Id Desc"
        Else
            command = "SELECT E.EmpId, E.EmpName, SC.TranDate, SC.InvoiceNo, S.ClientName, SC.Description, SC.Amount, SC.CommissionEarned, SC.FinalAmt from SaleInvoices S, StaffCommissions SC LEFT OUTER JOIN EmployeeRegister E ON SC.EmpId = E.EmpId where S.Id = SC.InvTranId and SC.Deleted = 0 and SC.TranDate >= @From and SC.TranDate <= @To Order By SC.Id Desc"
        End If

        ' Open the connection and execute the reader.
        Using conn As New SqlCeConnection(dbcon)

            Using cmd As SqlCeCommand = New SqlCeCommand(command, conn)
                With cmd
                    ' @EmpId is added in both cases, but only the filtered query refers to it.
                    .Parameters.AddWithValue("@EmpId", SelectedEmpId)
                    .Parameters.AddWithValue("@From", dtChartData)
                    .Parameters.AddWithValue("@To", dtViewReportData)
                End With

                Using sdaadapter As New SqlCeDataAdapter(cmd)
                    sdaadapter.Fill(searchResult)
                End Using
            End Using
        End Using

        ' The chart table is a form field shared with the UI thread; it is emptied here and read
        ' only after the worker completes.
        dtCSVDataForChart.Clear()

        Dim totdebit As Decimal = 0.0
        For Each dr As DataRow In searchResult.Rows
            ' Select finds this employee's chart row if one exists; FirstOrDefault gives Nothing
            ' when it doesn't, and IndexOf returns -1 for that, so each employee is summed only
            ' once.
            Dim index1 As Integer = dtCSVDataForChart.Rows.IndexOf(dtCSVDataForChart.Select(String.Format("EmpId = '{0}'", dr("EmpId"))).FirstOrDefault)
            If index1 < 0 Then
                ' Sums CommissionEarned over all of this employee's rows, and a null sum becomes
                ' "0". For example, rows of 100, 50 and -20 give 130, added once as 130.00; later
                ' rows for that employee find the row and skip.
                Dim amount As Object = IIf(IsDBNull(searchResult.Compute("SUM(CommissionEarned)", "EmpId = '" & dr("EmpId") & "'")), "0", searchResult.Compute("SUM(CommissionEarned)", "EmpId = '" & dr("EmpId") & "'"))

                totdebit = Val(amount)

                ' An employee whose total is zero or negative never gets a chart row, so the sum
                ' is worked out again on each of their rows and they stay off the chart.
                If totdebit > 0.0 Then
                    dtCSVDataForChart.Rows.Add(dr("EmpId").ToString, dr("EmpName"), Math.Round(totdebit, 2))
                End If
            End If
        Next

        ' The raw rows go back through e.Result, and the completed handler assigns them to dt on
        ' the UI thread.
        e.Result = searchResult

        'THIS IS JUST LOADING DATA IN DATATABLE SEARCHRESULT, WHICH BECOMES DT ON COMPLETION. IF NO DATA, DT WILL REMAIN EMPTY
        'when checking number of rows generated after search, always check with respect to data table DT
    End Sub


    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' FormClosing put off a close while this search ran; Close now succeeds because the worker
        ' is no longer busy, and no results are shown.
        If IsCloseRequested Then
            Me.Close()
            IsCloseRequested = False
            Exit Sub
        End If

        'do final stuff after search is complete
        LoadingImage.Visible = False

        ' Cleared before the error check, so after a failed search every export reports no data
        ' until a later search succeeds.
        dtCSVData.Clear()

        If e.Error IsNot Nothing Then
            ' With IsDataChanged false, the export table is not rebuilt from the previous dt.
            IsDataChanged = False
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
            SelectedEmpId = String.Empty
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        dt = CType(e.Result, DataTable)

        IsDataChanged = True
        ' Rebuilds dtCSVData at once so export data matches the new results.
        SetDataTableForExportAllOrPrint()

        'format columns
        ResultsGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(8).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(9).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        'set row height
        ResultsGrid.RowTemplate.Height = 35

        'refresh data grid
        ResultsGrid.DataSource = dt
        ' Rebinding would otherwise leave the first row selected.
        ResultsGrid.ClearSelection()

        'check how many records
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If


        'clear employee code variable used in function parameters while loading
        SelectedEmpId = String.Empty

        Dim perc As Decimal = 0.0

        Dim total As Decimal = 0.0
        ' The commission total covers every result row, negatives included; a null sum, as on an
        ' empty result, becomes 0.
        total = IIf(IsDBNull(dt.Compute("SUM(CommissionEarned)", "")), "0", dt.Compute("SUM(CommissionEarned)", ""))
        TotalLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + total.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        Dim totalsale As Decimal = 0.0
        ' The sale total counts Amount only on rows with non-negative commission, so a
        ' negative-commission row lowers the commission total but adds nothing to the sale base.
        totalsale = IIf(IsDBNull(dt.Compute("SUM(Amount)", "CommissionEarned >= 0")), "0", dt.Compute("SUM(Amount)", "CommissionEarned >= 0"))

        ' For example, commission 150 against sales 3,000 gives 5; when total is zero or below,
        ' the percentage shows as 0.
        If total > 0 Then
            perc = Math.Round(total / totalsale * 100, 2)
        Else
            perc = 0
        End If
        QuickInfoCommission.Text = "Commission earned are " & perc & "% of total sale generated by earners in this period"
        QuickInfoCommission.ForeColor = Color.DimGray

        QuickInfoSale.Text = "Total sale generated by earners in this period is " & Defaults.CurrencySymbol + totalsale.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        QuickInfoSale.ForeColor = Color.DimGray

        ' The chart is restyled and redrawn only after a successful search; the error path returns
        ' earlier and leaves the previous chart.
        SetChartViewArea()
        BindDataIntoChart()
    End Sub

    ''' <summary>
    ''' Writes a 1-based serial number into the first cell of each row as it paints, so the
    ''' numbering follows the displayed order even after a sort. The value is written only when it
    ''' differs.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If (e.RowIndex >= 0) AndAlso Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' While the worker is busy, the close is cancelled and the form disabled; the completed
    ''' handler closes the form once the search has ended.
    ''' </summary>
    Private Sub frmSearchInvoices_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'closing the form
        If SearchWorker.IsBusy Then
            IsCloseRequested = True
            If SearchWorker.IsBusy() Then
                SearchWorker.CancelAsync()

                ' We cancel the close and wait for the Worker completed event
                ' to re-close the form
                e.Cancel = True
                Me.Enabled = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Escape goes through the same FormClosing path, so it also waits for a running search.
    ''' </summary>
    Private Sub frmreportstaffcommissions_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Draws one bar per row of dtCSVDataForChart; with no earners the series is just left empty.
    ''' </summary>
    Private Sub BindDataIntoChart()
        EarnersChart.Series("Series1").Points.Clear()

        Dim i As Integer = 0
        Dim length As Integer = dtCSVDataForChart.Rows.Count
        If (length > 0) Then
            Dim extraRows As Integer = 12 - length

            ' Fewer than 12 earners are padded with blank zero-amount rows so the bars keep a
            ' steady size. With 12 or more nothing is added and every earner is drawn. For
            ' example, 3 earners get 9 blank rows.
            If (length < 12) Then
                While Not (length = 12)
                    dtCSVDataForChart.Rows.Add("", "", 0)
                    length = length + 1
                End While

            End If

            'sort the list in ascending order
            dtCSVDataForChart.DefaultView.Sort = "Amount ASC"
            ' ToTable returns a sorted copy with the same columns, which replaces the field, so
            ' the worker's next Clear still works. Zero padding sorts first and the largest earner
            ' comes last.
            dtCSVDataForChart = dtCSVDataForChart.DefaultView.ToTable

            For Each dr As DataRow In dtCSVDataForChart.Rows

                ' Every point uses X 0 and the amount as Y; index i matches each new point because
                ' the series was cleared at the start.
                EarnersChart.Series("Series1").Points.AddXY(0.0, Val(dr("Amount")))

                'VERY IMPORTANT
                EarnersChart.Series("Series1").YValueMembers = Val(dr("Amount"))

                ' Padding rows, and earners whose name came back null from the left join, get no
                ' label.
                If dr("EmpName").ToString = "" Then
                    EarnersChart.Series("Series1").Points(i).Label = ""
                Else

                    ' For example, a 25-character name keeps its first 20 characters, then " : ",
                    ' the symbol and the amount in Indian grouping, such as 1,25,000.00 for
                    ' 125000.
                    If dr("EmpName").ToString.Length > 20 Then
                        'Data will be truncated because chart width is not dynamic on data - so need to truncate here
                        EarnersChart.Series("Series1").Points(i).Label = dr("EmpName").ToString.Substring(0, 20) + " : " + currencySymbolIndian + " " + Val(dr("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        EarnersChart.Series("Series1").Points(i).Label = dr("EmpName").ToString + " : " + currencySymbolIndian + " " + Val(dr("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If

                End If

                i = i + 1
            Next
            ' Recomputes the axis ranges for the new points.
            EarnersChart.ResetAutoValues()
        End If

    End Sub

    ''' <summary>
    ''' Hides grid lines, axis lines, axis labels and tick marks on both axes, so only the bars and
    ''' their labels show; calling it again sets the same values.
    ''' </summary>
    Private Sub SetChartViewArea()
        'chart setting
        EarnersChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        EarnersChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        EarnersChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        EarnersChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        EarnersChart.ChartAreas(0).AxisX.LineWidth = 0
        EarnersChart.ChartAreas(0).AxisY.LineWidth = 0
        EarnersChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        EarnersChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        EarnersChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        EarnersChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        EarnersChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        EarnersChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

    End Sub


    ''' <summary>
    ''' The bound grid sorts through dt's DefaultView, so this flag makes the next export rebuild
    ''' from that view in the displayed order.
    ''' </summary>
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        'data grid view has been sorted - rearrange the datatable dt
        'This is required as export and pdf will be created from dt datatable

        IsDataChanged = True

    End Sub

    ''' <summary>
    ''' PDF, print and email share one pattern: stop silently when export is disabled, confirm with
    ''' No as the default, then pass an action word to reportexport.
    ''' </summary>
    Private Sub btnexportpdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PdfButton.Click
        If PrintAllOrExportDisabled = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        reportexport("EXPORT")
    End Sub

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        If PrintAllOrExportDisabled = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        reportexport("PRINT")
    End Sub

    Private Sub btnemail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailButton.Click
        If PrintAllOrExportDisabled = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        reportexport("EMAIL")
    End Sub

    'convert the master datatable into class and add the records to the report file
    Private Sub reportexport(ByVal EmailAttachmentIdentifier As String)

        ' Rebuilds first so that any sort or new search since the last export is included.
        SetDataTableForExportAllOrPrint()

        If dtCSVData.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ReportPdfFileName As String = String.Empty

        dtmain2 = BillingData.GetHeaderPrintData("")

        Cursor = Cursors.WaitCursor

        Dim rpdoc As New LocalReport
        Try

            ' Header rows feed DataSet1 and the result rows feed DataSet2; these names must match
            ' the data sets the embedded report expects.
            rpdoc.DataSources.Add(New ReportDataSource("DataSet1", dtmain2))
            rpdoc.DataSources.Add(New ReportDataSource("DataSet2", dtCSVData))


            rpdoc.ReportEmbeddedResource = "ZalvoVia.rptstaffcommission.rdlc"

            'Set the report parameters for the report
            Dim parameterTime As New ReportParameter("timePeriod", "From " + Format(dtChartData, "dd-MM-yyyy") + " to " _
                                                     + Format(dtViewReportData, "dd-MM-yyyy"))
            Dim parameters() As ReportParameter = {parameterTime}
            ' The report gets a timePeriod text such as "From dd-MM-yyyy to dd-MM-yyyy".
            rpdoc.SetParameters(parameters)

            Dim ReportPdfPath As String = String.Empty

            ReportPdfPath = Path.Combine(Path.GetTempPath(), "ZalvoVia")

            ' The temp folder is deleted and recreated on every run. If a file in it is still open
            ' elsewhere, the folder is kept as it is.
            If Not Directory.Exists(ReportPdfPath) Then
                Directory.CreateDirectory(ReportPdfPath)
            Else
                'first clean up and then create a new directory
                Try
                    ' Deleting clears PDFs from earlier runs. An IO or access failure is ignored,
                    ' and CreateDirectory does nothing on a folder that still exists, so the run
                    ' carries on in the old folder.
                    Directory.Delete(ReportPdfPath, True)
                Catch ex As IOException
                Catch ex As UnauthorizedAccessException
                End Try
                Directory.CreateDirectory(ReportPdfPath)
            End If

            ' Dashes in the dates become underscores, giving
            ' Staff_Commission_dd_MM_yyyy_to_dd_MM_yyyy.pdf; the Excel export builds the same base
            ' name.
            Dim ReportPdfFileNameFrom As String = Format(dtChartData, "dd-MM-yyyy").Replace("-", "_")
            Dim ReportPdfFileNameTo As String = Format(dtViewReportData, "dd-MM-yyyy").Replace("-", "_")

            ReportPdfFileName = "Staff_Commission_" + ReportPdfFileNameFrom + "_to_" + ReportPdfFileNameTo + ".pdf"
            FullPdfPath = ReportPdfPath + "\" + ReportPdfFileName
            ' The action word, folder, file name, full path and report go to HandleReportAction,
            ' and its string result picks the message below.
            Dim Result As String = InvoicePrinter2.HandleReportAction(EmailAttachmentIdentifier, ReportPdfPath, ReportPdfFileName, FullPdfPath, rpdoc, "", "")

            Cursor = Cursors.Default

            ' Only EXPORT shows a success message. Print and email finish silently, INVALID shows
            ' a generic error, and any other result shows nothing more.
            If Result = "SUCCESS" Then

                If EmailAttachmentIdentifier = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    'print or email

                End If
            ElseIf Result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                'Do nothing as error message has already been displayed
            End If
        Catch ex As Exception
            ' Any exception while building the report restores the cursor and shows a generic
            ' error; Finally disposes the report in every case.
            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            rpdoc.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the formatted string rows of dtCSVData, so the sheet's cells hold text, not numbers.
    ''' </summary>
    Private Sub btnexcelexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelButton.Click
        If PrintAllOrExportDisabled = True Then
            Exit Sub
        End If

        SetDataTableForExportAllOrPrint()

        If dtCSVData.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else


            'message box to confirm whether to export all
            Dim dialogresult3 As DialogResult
            dialogresult3 = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If dialogresult3 = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Dim pck = New ExcelPackage()
            Try


                'Create the WorkSheet
                Dim ws = pck.Workbook.Worksheets.Add("Staff Commission")

                'Add Data to the Range
                ws.Cells("A1").LoadFromDataTable(dtCSVData, True)

                'Change Styles to Cells
                ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                ' One width per dtCSVData column, in Excel character units; the three amount
                ' columns are right-aligned.
                ws.Column(1).Width = 15.0
                ws.Column(2).Width = 20.0
                ws.Column(3).Width = 40.0
                ws.Column(4).Width = 20.0
                ws.Column(5).Width = 20.0
                ws.Column(6).Width = 40.0
                ws.Column(7).Width = 60.0
                ws.Column(8).Width = 20.0
                ws.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                ws.Column(9).Width = 20.0
                ws.Column(9).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                ws.Column(10).Width = 20.0
                ws.Column(10).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

                ' LoadFromDataTable with True put the Col1 to Col10 names in row 1 and the data
                ' from row 2, so these lines replace the names with readable headings in
                ' dtCSVData's column order.
                ws.Cells("A1").Value = "SNo."
                ws.Cells("B1").Value = "Emp ID"
                ws.Cells("C1").Value = "Employee Name"
                ws.Cells("D1").Value = "Date"
                ws.Cells("E1").Value = "Invoice No."
                ws.Cells("F1").Value = "Client Name"
                ws.Cells("G1").Value = "Description"
                ws.Cells("H1").Value = "Invoice Amount"
                ws.Cells("I1").Value = "Invoice Total"
                ws.Cells("J1").Value = "Commission Earned"

                'Set Style and background colour of headings
                Dim headerRange As ExcelRange = ws.Cells("A1:XFD1")
                ' The header style covers the whole first row up to the last Excel column, not
                ' just A to J.
                With headerRange
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With

                'Open file save dialogue
                Dim saveFileDialog1 As New SaveFileDialog()
                Dim ReportPdfFileNameFrom As String = Format(dtChartData, "dd-MM-yyyy").Replace("-", "_")
                Dim ReportPdfFileNameTo As String = Format(dtViewReportData, "dd-MM-yyyy").Replace("-", "_")
                ' Same base name as the PDF; the first filter supplies the .xlsx extension.
                saveFileDialog1.FileName = "Staff_Commission_" + ReportPdfFileNameFrom + "_to_" + ReportPdfFileNameTo

                saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFileDialog1.FilterIndex = 1

                ' Cancelling the dialog writes nothing, and the package is still disposed in
                ' Finally.
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    'Create excel file on physical disk 
                    Dim objFileStrm As FileStream = File.Create(saveFileDialog1.FileName)
                    ' File.Create makes or empties the file, and WriteAllBytes then overwrites it
                    ' with the whole workbook before it is opened.
                    objFileStrm.Close()

                    'Write content to excel file 
                    File.WriteAllBytes(saveFileDialog1.FileName, pck.GetAsByteArray())
                    objFileStrm.Dispose()
                    Cursor = Cursors.Default
                    'Open Excel file 
                    System.Diagnostics.Process.Start(saveFileDialog1.FileName)
                End If

                Cursor = Cursors.Default
                headerRange.Dispose()
                ws.Dispose()

            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pck.Dispose()
            End Try


            Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds only when IsDataChanged is set, which happens only after a successful search
    ''' assigns dt or the grid is sorted, so dt is never read before it exists.
    ''' </summary>
    Private Sub SetDataTableForExportAllOrPrint()
        If IsDataChanged = True Then

            'data has been changed - rebuild the export/print datatable

            Dim ViewAs As String = String.Empty
            Dim EmpId As String = String.Empty
            Dim EmpName As String = String.Empty
            Dim TranDate As String = String.Empty
            Dim InvoiceNo As String = String.Empty
            Dim ClientName As String = String.Empty
            Dim Desc As String = String.Empty
            Dim Amount As String = String.Empty
            Dim FinalAmt As String = String.Empty
            Dim CommissionEarned As String = String.Empty


            dtCSVData.Clear()

            ' Serial numbers restart at 1 and follow dt.DefaultView order, so they match the
            ' grid's painted numbering.
            Dim recordcount As Integer = 1

            'add data to the datatable
            'dt contains many rows..
            For Each dr As DataRow In dt.DefaultView.ToTable.Rows
                ViewAs = recordcount

                EmpId = dr("EmpID").ToString
                EmpName = dr("EmpName").ToString

                ' TranDate becomes day-month-year text.
                TranDate = DateTime.Parse(dr("TranDate")).ToString("dd-MM-yyyy")

                InvoiceNo = dr("InvoiceNo").ToString
                ClientName = dr("ClientName").ToString
                Desc = dr("Description").ToString
                ' Amounts become two-decimal text with Indian grouping; for example, 125000
                ' becomes 1,25,000.00.
                Amount = Val(CDec(dr("Amount"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                FinalAmt = Val(CDec(dr("FinalAmt"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                CommissionEarned = Val(CDec(dr("CommissionEarned"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                'this viewreportdt has to be the identical to table in reporting though columns name need not be same
                dtCSVData.Rows.Add(ViewAs, EmpId, EmpName, TranDate, InvoiceNo, ClientName, Desc, Amount, FinalAmt, CommissionEarned)
                recordcount = recordcount + 1
            Next
            ' Cleared so later exports reuse these rows until the next search or sort.
            IsDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Restores the current month but keeps the staff text; PerformClick runs the full search
    ''' checks.
    ''' </summary>
    Private Sub frmreportstaffcommissions_Reset(sender As Object, e As EventArgs) Handles ResetButton.Click
        FromDatePicker.Value = AppUtilities.GetFirstDayOfMonth(Now)
        ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now)

        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs on Shown, after Load has started the first search. When admin mode is on and the export
    ''' role check fails, copying from the grid is turned off and PrintAllOrExportDisabled makes all
    ''' four export handlers return without a message; tooltips mark the buttons.
    ''' </summary>
    Private Sub frmreportstaffcommissions_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then
            Me.ResultsGrid.SelectionMode = Windows.Forms.DataGridViewSelectionMode.CellSelect
            Me.ResultsGrid.MultiSelect = False
            Me.ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
            PrintAllOrExportDisabled = True

            ToolTipHelper.SetToolTip(Me.ExcelButton, "This feature is not available in the Lite Edition.")
            ToolTipHelper.SetToolTip(Me.PdfButton, "This feature is not available in the Lite Edition.")
            ToolTipHelper.SetToolTip(Me.EmailButton, "This feature is not available in the Lite Edition.")
            ToolTipHelper.SetToolTip(Me.PrintButton, "This feature is not available in the Lite Edition.")
        End If

    End Sub

End Class
