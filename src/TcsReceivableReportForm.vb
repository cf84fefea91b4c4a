' Lists TCS register entries for purchase-side transactions within a date range, optionally
' narrowed by keyword, shows net totals, and lets the user export the list to PDF or Excel, print
' it or email it. A search first copies the picker dates and the trimmed keyword into fields. A
' background worker then queries the local SQL CE database into globalreportdata_query, relabels
' transaction types, negates returns and debit notes, and rebuilds globalreportdata_filter. The
' completion handler binds the query table to the grid and computes the totals on the UI thread.
' globalreportdata_filter is the display-formatted copy fed to both the report and the
' spreadsheet. reportdatachanged marks that copy stale after each search or grid sort, so it is
' rebuilt only when needed.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class TcsReceivableReportForm

    ''' <summary>
    ''' Each search opens its own connection from this string inside the worker.
    ''' </summary>
    Dim connbackground As String = BillingData.GetConnectionString()
    Dim sqlconnbackground As New SqlCeConnection(connbackground)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, prefixed to both totals labels.
    ''' </summary>
    Dim cult As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Raw query result, replaced by a new table on every search and bound directly to the grid, so
    ''' a grid sort changes its DefaultView.
    ''' </summary>
    Dim globalreportdata_query As New DataTable
    ''' <summary>
    ''' Nine string columns added once in setReportRowDataTable; each row holds a serial number and
    ''' preformatted text in the column order the report and the spreadsheet read.
    ''' </summary>
    Dim globalreportdata_filter As New DataTable
    ''' <summary>
    ''' Set when a close arrives while the worker is busy, so that RunWorkerCompleted finishes the
    ''' close instead of refreshing the grid.
    ''' </summary>
    Dim reportClosing As Boolean = False
    Dim firstvalue As Decimal = 0
    ''' <summary>
    ''' True when globalreportdata_filter no longer matches the query table or its current sort
    ''' order; cleared by Filterreportdata after a rebuild.
    ''' </summary>
    Dim reportdatachanged As Boolean = False
    Dim searchkeyword As String = String.Empty
    Dim datefrom As Date
    Dim dateupto As Date
    ''' <summary>
    ''' Set in the Shown handler; when True, the PDF, print, email and Excel handlers do nothing.
    ''' </summary>
    Dim IsExportPrintEmailDisabled As Boolean = False
    Dim rptds As New DataTable
    Dim report_title As String = String.Empty

    Private Sub TcsReceivableReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Without View rights the form closes before any date, table or search setup runs.
        If UserRights.IsAllowed("tcs_receivable_report", "View") = False Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Me.Close() : Exit Sub

        ' The default range runs from 30 days back to today, and both are reduced to dates so the
        ' time of day plays no part in the query bounds.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now

        datefrom = FromDatePicker.Value.Date
        dateupto = UptoDatePicker.Value.Date

        LoadingIndicator.Visible = False
        NoRecordsIndicator.Visible = True
        ResultsGrid.Visible = False

        ' Must run only once per form instance, since adding a column name that already exists in
        ' the table raises an error.
        setReportRowDataTable()

        TotalTcsLabel.Text = "Net TCS Paid : " + cult + " 0.00 "
        TotalValueLabel.Text = "Net Assessable Value : " + cult + " 0.00 "

        ' The first search runs on load with an empty keyword, so the default range is listed
        ' immediately.
        RunSearch()

    End Sub

    Private Sub setReportRowDataTable()
        globalreportdata_filter.Columns.Add("Col1", GetType(String))
        globalreportdata_filter.Columns.Add("Col2", GetType(String))
        globalreportdata_filter.Columns.Add("Col3", GetType(String))
        globalreportdata_filter.Columns.Add("Col4", GetType(String))
        globalreportdata_filter.Columns.Add("Col5", GetType(String))
        globalreportdata_filter.Columns.Add("Col6", GetType(String))
        globalreportdata_filter.Columns.Add("Col7", GetType(String))
        globalreportdata_filter.Columns.Add("Col8", GetType(String))
        globalreportdata_filter.Columns.Add("Col9", GetType(String))
    End Sub

    Friend Sub RunSearch()

        ' Only one search may run at a time; a second request while the worker is busy is refused
        ' rather than queued.
        If SearchWorker.IsBusy <> True Then

            datefrom = FromDatePicker.Value.Date
            dateupto = UptoDatePicker.Value.Date

            LoadingIndicator.Visible = True
            NoRecordsIndicator.Visible = False
            ResultsGrid.Visible = False

            ' The keyword is captured here on the UI thread because the worker reads the field,
            ' not the text box.
            searchkeyword = Trim(SearchKeywordBox.Text)

            SearchWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub SearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork

        Dim query As String = String.Empty

        ' An empty keyword drops the name and document clause entirely; otherwise both columns are
        ' matched with LIKE against the same parameter.
        If searchkeyword = String.Empty Then
            query = query + "Select TranDate, CustomerName, DocumentNo, TotalValue, TranType, TotalTaxCollected, TaxName, TCSRate + '%' as TCSRate from TCSRegister where (TranType = 'PURCHASE' OR TranType = 'PURCHASE RETURN' OR TranType = 'SUPPLIER CREDIT NOTE' OR TranType = 'SUPPLIER DEBIT NOTE') and TranDate >= @FromDate and TranDate <= @ToDate Order By TranDate ASC"
        Else
            query = query + "Select TranDate, CustomerName, DocumentNo, TotalValue, TranType, TotalTaxCollected, TaxName, TCSRate + '%' as TCSRate from TCSRegister where (TranType = 'PURCHASE' OR TranType = 'PURCHASE RETURN' OR TranType = 'SUPPLIER CREDIT NOTE' OR TranType = 'SUPPLIER DEBIT NOTE') and TranDate >= @FromDate and TranDate <= @ToDate and (CustomerName like @SearchWord OR DocumentNo like @SearchWord) Order By TranDate ASC"
        End If

        Using conn As New SqlCeConnection(connbackground)
            Using cmd As New SqlCeCommand(query, conn)

                ' Wildcards wrap the keyword on both sides, so "steel" becomes "%steel%" and
                ' matches it anywhere in the name or document number.
                cmd.Parameters.AddWithValue("@SearchWord", "%" & searchkeyword & "%")
                cmd.Parameters.AddWithValue("FromDate", datefrom)
                cmd.Parameters.AddWithValue("ToDate", dateupto)

                Using sda As New SqlCeDataAdapter(cmd)
                    ' A fresh table is created on each search, so columns and rows from the
                    ' previous result never carry over.
                    globalreportdata_query = New DataTable()
                    sda.Fill(globalreportdata_query)
                End Using
            End Using
        End Using

        'modify tcs register entries to show as purchase, purchase return, credit note, debit note
        Dim rowcounter As Integer = 0
        ' Rows are only edited, never removed, so rowcounter always equals the position of the
        ' current row and addresses the same row that For Each is reading.
        For Each row As DataRow In globalreportdata_query.Rows
            If row.Item("TranType") IsNot DBNull.Value Then

                Select Case row.Item("TranType")
                    Case "PURCHASE"
                        globalreportdata_query.Rows(rowcounter).Item("TranType") = "Purchase"
                    ' Returns and supplier debit notes have their value and tax negated, so the
                    ' totals come out net: a purchase with tax 500 and a return with tax 200
                    ' (stored as -200) sum to 300.
                    Case "PURCHASE RETURN"
                        globalreportdata_query.Rows(rowcounter).Item("TranType") = "Purchase Return"
                        globalreportdata_query.Rows(rowcounter).Item("TotalValue") = (Val(row.Item("TotalValue")) * (-1))
                        globalreportdata_query.Rows(rowcounter).Item("TotalTaxCollected") = (Val(row.Item("TotalTaxCollected")) * (-1))
                    Case "SUPPLIER CREDIT NOTE"
                        globalreportdata_query.Rows(rowcounter).Item("TranType") = "Credit Note"
                    Case "SUPPLIER DEBIT NOTE"
                        globalreportdata_query.Rows(rowcounter).Item("TranType") = "Debit Note"
                        globalreportdata_query.Rows(rowcounter).Item("TotalValue") = (Val(row.Item("TotalValue")) * (-1))
                        globalreportdata_query.Rows(rowcounter).Item("TotalTaxCollected") = (Val(row.Item("TotalTaxCollected")) * (-1))
                End Select

            End If
            rowcounter = rowcounter + 1
        Next

        ' The filter copy must be rebuilt from the new rows before the worker ends, so it is
        ' marked stale and rebuilt here.
        reportdatachanged = True

        Filterreportdata()

    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        ' A close requested during a search was cancelled in FormClosing, so the close is repeated
        ' here once the worker has finished. The form is enabled first, as a disabled form does
        ' not close under Mono.
        If reportClosing = True Then Me.Enabled = True : Me.Close() : reportClosing = False : Exit Sub

        ' Runs on the UI thread after DoWork, so the grid and labels can be touched safely here.
        LoadingIndicator.Visible = False

        If globalreportdata_query.Rows.Count <= 0 Then
            NoRecordsIndicator.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsIndicator.Visible = False
            ResultsGrid.Visible = True
        End If

        ' Columns 4 to 6 format their numbers with en-IN digit grouping.
        ResultsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ResultsGrid.RowTemplate.Height = 35
        ' Binding the query table lets column-header sorts act on its DefaultView, which
        ' Filterreportdata later reads.
        ResultsGrid.DataSource = globalreportdata_query

        ResultsGrid.ClearSelection()

        Dim totalvalue As Decimal
        totalvalue = Decimal.Zero

        ' Compute returns DBNull when there are no rows, and the "0" fallback then converts to
        ' zero; IIf evaluates both branches, so the sum is computed twice either way.
        totalvalue = IIf(IsDBNull(globalreportdata_query.Compute("SUM(TotalTaxCollected)", "")) = True, "0", globalreportdata_query.Compute("SUM(TotalTaxCollected)", ""))
        TotalTcsLabel.Text = "Net TCS Paid : " + cult + " " + totalvalue.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        totalvalue = IIf(IsDBNull(globalreportdata_query.Compute("SUM(TotalValue)", "")) = True, "0", globalreportdata_query.Compute("SUM(TotalValue)", ""))
        TotalValueLabel.Text = "Net Assessable Value : " + cult + " " + totalvalue.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

    End Sub

    Private Sub Filterreportdata()

        ' Skips the rebuild when neither a search nor a sort has happened since the last one, so
        ' repeated exports reuse the same rows.
        If reportdatachanged = True Then

            Dim serialnum As Integer = 1
            Dim ExcelTranDate As String = String.Empty
            Dim ExcelCustomerName As String = String.Empty
            Dim ExcelDocumentNo As String = String.Empty
            Dim ExcelAmountPaid As String = String.Empty
            Dim ExceltranType As String = String.Empty
            Dim ExceltotalTaxcollected As String = String.Empty
            Dim ExcelTaxName As String = String.Empty
            Dim ExceltcsRate As String = String.Empty

            globalreportdata_filter.Clear()

            ' Reading through DefaultView.ToTable keeps whatever order the user last sorted the
            ' grid into, and the serial numbers follow that order.
            For Each row As DataRow In globalreportdata_query.DefaultView.ToTable().Rows
                ExcelTranDate = Format(CDate(row("TranDate")), "dd-MMM-yy")
                ExcelCustomerName = row("CustomerName").ToString()
                ExcelDocumentNo = row("DocumentNo").ToString()
                ' Val reads the leading number of the text and the result is shown with two
                ' decimals and Indian grouping, for example 1234567.5 becomes "12,34,567.50";
                ' negated returns keep their minus sign.
                ExcelAmountPaid = CDec(Val(row("TotalValue").ToString())).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                ExceltranType = row("TranType").ToString()
                ExceltotalTaxcollected = CDec(Val(row("TotalTaxCollected").ToString())).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                ExcelTaxName = row("TaxName").ToString()
                ExceltcsRate = row("TCSRate").ToString()
                ' Column order is serial, name, document, value, type, tax, date, tax name, rate,
                ' so the date moves from first in the query to seventh here.
                globalreportdata_filter.Rows.Add(serialnum, ExcelCustomerName, ExcelDocumentNo, ExcelAmountPaid, ExceltranType, ExceltotalTaxcollected, ExcelTranDate, ExcelTaxName, ExceltcsRate)
                serialnum = serialnum + 1
            Next

            reportdatachanged = False

        End If

    End Sub

    ''' <summary>
    ''' A sort reorders the DefaultView only, so the filter copy is marked stale and the next export
    ''' rebuilds it in the new order.
    ''' </summary>
    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        'datagrid column header clicked for sorting
        reportdatachanged = True

    End Sub

    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint

        If e.RowIndex >= 0 Then
            ' Column 0 shows the row's 1-based position on screen, whatever the sort; the value is
            ' written only when it differs, so repeated paints do not keep reassigning it.
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If

    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        'search records when keyword is entered or from date upto date changed
        RunSearch()

    End Sub

    Private Sub TcsReceivableReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form through the normal closing path, so a running search still delays
        ' the close.
        If e.KeyCode = Keys.Escape Then Me.Close() : e.Handled = True

    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        'reset search results to initial state

        SearchKeywordBox.Text = ""
        ' Restores the same 30-day default range as on load, with the keyword cleared.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now

        datefrom = FromDatePicker.Value.Date
        dateupto = UptoDatePicker.Value.Date

        RunSearch()

    End Sub

    Private Sub TcsReceivableReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        'on form closing cancel backgroundworker
        If SearchWorker.IsBusy = True Then
            ' The close is cancelled and the form disabled until the worker completes;
            ' RunWorkerCompleted sees this flag and closes the form again.
            reportClosing = True

            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If

    End Sub

    Private Sub TcsReceivableReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Export, copy and print stay available unless admin mode is on and the report.export role
        ' fails.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then

                'restrict the export, copy, and print options in case of lite edition
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                ' The icons stay visible but their handlers check this flag; the tooltips explain
                ' why nothing happens on a click.
                IsExportPrintEmailDisabled = True

                HelpToolTip.SetToolTip(ExcelIcon, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PdfIcon, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(EmailIcon, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PrintIcon, "This feature is not available in the Lite Edition.")

            End If
        End If


        SearchKeywordBox.Focus()

    End Sub

    Private Sub SearchKeywordBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchKeywordBox.KeyDown

        ' Enter in the keyword box runs the same search as the button.
        If e.KeyCode = Keys.Enter Then SearchButton.PerformClick() : e.Handled = True

    End Sub

    Private Sub PdfIcon_Click(sender As Object, e As EventArgs) Handles PdfIcon.Click

        If IsExportPrintEmailDisabled = False Then
            ' The confirmation defaults to No, so pressing Enter on the dialog cancels the action.
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            ExportPrintEmail("EXPORT")
        End If

    End Sub

    Private Sub PrintIcon_Click(sender As Object, e As EventArgs) Handles PrintIcon.Click

        If IsExportPrintEmailDisabled = False Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            ExportPrintEmail("PRINT")
        End If

    End Sub

    Private Sub EmailIcon_Click(sender As Object, e As EventArgs) Handles EmailIcon.Click

        If IsExportPrintEmailDisabled = False Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            ExportPrintEmail("EMAIL")
        End If

    End Sub

    Private Sub ExportPrintEmail(mode As String)

        ' Brings the filter copy up to date with the latest search and sort before the report
        ' reads it.
        Filterreportdata()

        If globalreportdata_filter.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'get the rdlc dataset
        rptds = BillingData.GetHeaderPrintData("")

        'declare rdlc local report
        Dim rv As New Microsoft.Reporting.WinForms.LocalReport

        Try
            'create rdlc datasource
            rv.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", rptds))
            ' DataSet1 carries the header data and DataSet2 the formatted rows; these names must
            ' match the datasets in the embedded report definition.
            rv.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", globalreportdata_filter))

            'specify the local rdlc report file
            rv.ReportEmbeddedResource = "ZalvoVia.rpttcsreceivable.rdlc"

            'bind the parameters on the report
            Dim title As New Microsoft.Reporting.WinForms.ReportParameter("documentTitle", "TCS RECEIVABLES")
            ' The period text uses the dates captured at the last search, not the current picker
            ' values.
            Dim param As New Microsoft.Reporting.WinForms.ReportParameter("timePeriod", "From " + Format(datefrom, "dd-MM-yyyy") + " to " + Format(dateupto, "dd-MM-yyyy"))
            Dim parameters = New Microsoft.Reporting.WinForms.ReportParameter() {param, title}
            rv.SetParameters(parameters)

            'define the report output file settings
            Dim filepath As String = String.Empty
            'create a export folder structure if not present
            filepath = IO.Path.Combine(IO.Path.GetTempPath(), "ZalvoVia")
            ' The temp folder is emptied and recreated on every run, so only the newest output
            ' file remains in it.
            If IO.Directory.Exists(filepath) = False Then
                IO.Directory.CreateDirectory(filepath)
            Else
                IO.Directory.Delete(filepath, True)
                IO.Directory.CreateDirectory(filepath)
            End If
            Dim excelfrom As String = Format(datefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim excelupto As String = Format(dateupto, "dd-MM-yyyy").Replace("-", "_")
            Dim fileext As String = "TCS_Receivables_" + excelfrom + "_to_" + excelupto + ".pdf"
            ' The full path of the output file, with the date range joined by underscores in its
            ' name.
            report_title = filepath + "\" + fileext
            ' The same report object serves export, print and email; the helper picks the action
            ' from mode and returns a status string.
            Dim response As String = InvoicePrinter2.HandleReportAction(mode, filepath, fileext, report_title, rv, "", "")

            rv.Dispose()

            Me.Cursor = Cursors.Default

            ' A success message appears only for export. Statuses other than the three tested here
            ' produce no message.
            If response = "SUCCESS" Then
                If mode = "EXPORT" Then MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf response = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf response = "FILE IN USE" Then
                MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ExcelIcon_Click(sender As Object, e As EventArgs) Handles ExcelIcon.Click

        If IsExportPrintEmailDisabled = False Then

            'ensure report data changes are applied and then export the data to excel
            Filterreportdata()

            ' The empty check comes before the confirmation, so the user is never asked to confirm
            ' exporting nothing.
            If globalreportdata_filter.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            Try

                Dim package As OfficeOpenXml.ExcelPackage = New OfficeOpenXml.ExcelPackage()
                Dim ws As OfficeOpenXml.ExcelWorksheet = package.Workbook.Worksheets.Add("TCS Receivables")

                ' Loading with headers writes the Col1–Col9 names into row 1, and the captions
                ' below then overwrite them.
                ws.Cells.Item("A1").LoadFromDataTable(globalreportdata_filter, True)

                ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                ws.Column(1).Width = 10.0
                ws.Column(2).Width = 20.0
                ws.Column(3).Width = 20.0
                ws.Column(4).Width = 20.0
                ws.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                ws.Column(5).Width = 20.0
                ws.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                ws.Column(6).Width = 20.0
                ws.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                ws.Column(7).Width = 20.0
                ws.Column(8).Width = 20.0
                ws.Column(9).Width = 20.0

                ' Captions follow the column order set in Filterreportdata, with the serial number
                ' in column A and the date in column G.
                ws.Cells.Item("A1").Value = "S.No."
                ws.Cells.Item("B1").Value = "Customer Name"
                ws.Cells.Item("C1").Value = "Invoice No."
                ws.Cells.Item("D1").Value = "Assessable Value"
                ws.Cells.Item("E1").Value = "Tran Type"
                ws.Cells.Item("F1").Value = "Total Tax Paid"
                ws.Cells.Item("G1").Value = "Date of Collection"
                ws.Cells.Item("H1").Value = "Tax Name"
                ws.Cells.Item("I1").Value = "TCS Rate"

                Dim HeaderRange As OfficeOpenXml.ExcelRange = ws.Cells("A1:I1")

                HeaderRange.Style.Font.Bold = True
                HeaderRange.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                HeaderRange.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                HeaderRange.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                HeaderRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                Dim svf As New SaveFileDialog

                Dim excelfrom As String = Format(datefrom, "dd-MM-yyyy").Replace("-", "_")
                Dim excelupto As String = Format(dateupto, "dd-MM-yyyy").Replace("-", "_")
                Dim filenameinitial As String = "TCS_Receivables_" + excelfrom + "_to_" + excelupto

                svf.FileName = filenameinitial
                svf.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                svf.FilterIndex = 1 'file dialog box will automatically be set to XLSX filter for user ease

                If svf.ShowDialog = DialogResult.OK Then
                    ' Creating and closing the file first leaves an empty file in place before
                    ' WriteAllBytes fills it with the workbook bytes.
                    Dim excelFile As System.IO.FileStream = System.IO.File.Create(svf.FileName)
                    excelFile.Close()
                    IO.File.WriteAllBytes(svf.FileName, package.GetAsByteArray())
                    excelFile.Dispose()
                    Me.Cursor = Cursors.Default
                    ' Opens the saved workbook in whatever application the system associates with
                    ' the file type.
                    Process.Start(svf.FileName)
                End If

                'clear from memory
                Me.Cursor = Cursors.Default
                ' Runs whether or not the dialog was accepted, so the package is released even
                ' when nothing is saved.
                HeaderRange.Dispose()
                ws.Dispose()
                package.Dispose()

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Me.Cursor = Cursors.Default

        End If

    End Sub

End Class
