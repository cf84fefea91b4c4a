' Builds a supplier balance report: it searches non-deleted suppliers, shows each one's ledger
' balance in a grid, charts up to ten payables and rates total payables against sales over the
' last 90 days. A search runs on LoadWorker; DoWork fills the shared tables dt, dt2 and dt5 and
' the totals, then RunWorkerCompleted binds them to the grid, labels and chart on the UI thread.
' The tables must get their columns in Shown before the first RunSearch, since DoWork adds rows to
' them. Print, PDF and email pass the header data and dt5 to a local report; Excel writes dt5 to
' an .xlsx file.
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Globalization

Public Class SupplierBalanceReport

#Region "Variables"
    Dim connstring As String = BillingData.GetConnectionString()
    Dim mycon As New SqlCeConnection(connstring)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, used as the prefix in the chart point labels.
    ''' </summary>
    Dim cur As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Current search result: CompanyName, City, Address, ContactNo and the displayed Balance.
    ''' DoWork replaces it on every search.
    ''' </summary>
    Dim dt As DataTable
    Dim dt1 As New DataTable
    ''' <summary>
    ''' Up to ten suppliers with a negative displayed balance, most negative first, feeding the
    ''' chart.
    ''' </summary>
    Dim dt2 As New DataTable
    ''' <summary>
    ''' Set when the form is closed while a search runs, so RunWorkerCompleted closes the form once
    ''' the work ends.
    ''' </summary>
    Dim cancel As Boolean = False
    ''' <summary>
    ''' Sum of the positive raw account balances from the last search, the numerator of
    ''' totalpercent.
    ''' </summary>
    Dim sumall As Decimal
    ''' <summary>
    ''' sumall as a percentage of 90-day sales, rounded to two places; it stays 0 when there were no
    ''' sales.
    ''' </summary>
    Dim totalpercent As Decimal
    Dim searchvalue As String = String.Empty
    ''' <summary>
    ''' Marks dt5 as stale. It is set after a search or a grid sort and cleared once loaddt1
    ''' rebuilds dt5.
    ''' </summary>
    Dim enableselectionchanged As Boolean = False
    ''' <summary>
    ''' When True, the print, PDF, email and Excel buttons do nothing.
    ''' </summary>
    Dim isExportOrPrint As Boolean = False
    ''' <summary>
    ''' Export and print table with eight string columns; loaddt1 fills only the first six.
    ''' </summary>
    Dim dt5 As New DataTable
    Dim exportfilepath As String = String.Empty
#End Region

    ''' <summary>
    ''' Closes the form at once if the user lacks the View right for this report; otherwise puts the
    ''' cursor in the search box.
    ''' </summary>
    Private Sub frmreportsupplieracbalances_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("supplier_account_balances_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        SearchTextBox.Focus()
    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid allows only single-cell selection
    ''' with clipboard copy off, and the export buttons are disabled through isExportOrPrint. The
    ''' table columns are then created and the first search runs with whatever is in the search box.
    ''' </summary>
    Private Sub frmreportsupplieracbalances_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                SupplierGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                SupplierGrid.MultiSelect = False
                SupplierGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                isExportOrPrint = True

                HelpTooltips.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                HelpTooltips.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                HelpTooltips.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HelpTooltips.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
        ' Both tables must have their columns before RunSearch, because DoWork and loaddt1 add
        ' rows by position.
        loadprofitableitems()
        Buildsearchtable()
        RunSearch()
    End Sub

#Region "Data Table Creation"

    ''' <summary>
    ''' The eight columns are named by position only; the Excel export replaces their header cells
    ''' with readable titles.
    ''' </summary>
    Private Sub Buildsearchtable()
        dt5.Columns.Add("Col1", GetType(String))
        dt5.Columns.Add("Col2", GetType(String))
        dt5.Columns.Add("Col3", GetType(String))
        dt5.Columns.Add("Col4", GetType(String))
        dt5.Columns.Add("Col5", GetType(String))
        dt5.Columns.Add("Col6", GetType(String))
        dt5.Columns.Add("Col7", GetType(String))
        dt5.Columns.Add("Col8", GetType(String))
    End Sub

    Private Sub loadprofitableitems()
        dt2.Columns.Add("Supplier", GetType(String))
        dt2.Columns.Add("Amount", GetType(Decimal))
    End Sub

#End Region

#Region "Main Grid Population"

    ''' <summary>
    ''' Starts a search unless one is already running, in which case the user is asked to retry.
    ''' </summary>
    Public Sub RunSearch()
        If LoadWorker.IsBusy <> True Then
            ' Start the asynchronous operation.
            searchvalue = Trim(SearchTextBox.Text)
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            SupplierGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It loads matching suppliers, adds each one's balance, picks the
    ''' ten largest payables for the chart, computes the payables-to-sales ratio and rebuilds the
    ''' export table.
    ''' </summary>
    Private Sub LoadWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        Using conn As New SqlCeConnection(connstring)
            Using cmd As New SqlCeCommand("SELECT CompanyName, City, Address, ContactNo, Id from SupplierRegister WHERE Deleted = 0 and (CompanyName like @SearchKeyword OR City like @SearchKeyword OR Address like @SearchKeyword OR State like @SearchKeyword OR ContactNo like @SearchKeyword) Order By Id Desc", conn)
                ' The keyword is wrapped in % for a contains match on every field; an empty search
                ' becomes "%%" and returns every non-deleted supplier.
                cmd.Parameters.AddWithValue("SearchKeyword", "%" + searchvalue + "%")
                Using da As New SqlCeDataAdapter(cmd)
                    dt = New DataTable
                    da.Fill(dt)
                End Using
            End Using
        End Using

        dt.Columns.Add("Balance", GetType(Decimal))
        Dim tempbalance As Decimal = 0D
        Dim i As Integer = 0
        ' Reset each run, since it is a field that would otherwise keep adding up across searches.
        sumall = 0D
        For Each row As DataRow In dt.Rows
            tempbalance = BillingData.GetAccountBalance(row("Id").ToString(), "SUPPLIER")
            ' The sign is flipped for display: a positive raw balance, counted as money owed to
            ' the supplier, shows as negative (red). For raw balances 500, -200 and 300, the grid
            ' shows -500, 200 and -300, and sumall becomes 800.
            dt.Rows(i)("Balance") = tempbalance * -1
            If tempbalance > 0 Then
                sumall += tempbalance
            End If
            i = i + 1
        Next
        i = 0
        ' Id is needed only for the balance lookup, so it is dropped before dt reaches the grid
        ' and the export table.
        dt.Columns.Remove("Id")

        dt2.Clear()
        Dim dttemp As DataTable = New DataTable
        ' Sorting a copy keeps dt's own view, and so the grid order, unchanged.
        dttemp = dt.Copy
        dttemp.DefaultView.Sort = "Balance ASC"
        dttemp = dttemp.DefaultView.ToTable
        ' Counts the rows taken plus one, so the loop stops after ten payables.
        Dim objectmoved As Integer = 1


        For Each row As DataRow In dttemp.Rows
            If objectmoved > 10 Then
                Exit For
            End If
            ' Only payables (negative displayed balances) go to the chart. With ascending order
            ' the largest payables come first: -500, then -300 in the example above.
            If CDec(row("Balance")) < 0 Then
                dt2.Rows.Add(row("CompanyName").ToString(), CDec(row("Balance")))
                objectmoved = objectmoved + 1
            End If
        Next

        Dim totalsale As Decimal = 0D
        totalpercent = 0D

        ' Sums sales subtotals over the 90 days up to today as the denominator of the payables
        ' ratio.
        Dim sqsale As String = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        Using sc As New SqlCeConnection(connstring)
            Using cmd As New SqlCeCommand(sqsale, sc)
                cmd.Parameters.AddWithValue("FromDate", AppUtilities.AddDaysTo(Now, -90).Date)
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                sc.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader()
                    If dr.Read Then
                        ' SUM returns NULL when no invoice falls in the window, so totalsale then
                        ' stays 0.
                        If Not dr.Item("Expr1") Is DBNull.Value Then
                            totalsale = Val(dr.Item("Expr1"))
                        End If
                    Else
                        totalsale = 0D
                        dr.Close()
                    End If
                End Using
            End Using
        End Using

        ' The zero check avoids division by zero. For sumall 800 and totalsale 3200, the result is
        ' 25.00.
        If totalsale > 0D Then
            totalpercent = Math.Round(((sumall / totalsale) * 100), 2)
        Else
            totalpercent = 0D
        End If

        enableselectionchanged = True
        ' Rebuilds dt5 now, because enableselectionchanged was just set.
        loaddt1()

    End Sub

    ''' <summary>
    ''' On the UI thread, either finishes the pending close or shows the results. After an error it
    ''' hides the spinner and stops, leaving the grid and labels as they were.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        If cancel = True Then
            Me.Close()
            cancel = False
        Else
            LoadingImage.Visible = False
            If e.Error IsNot Nothing Then
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Either the grid or the no-records image is shown, never both.
            If dt.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                SupplierGrid.Visible = False
            Else
                NoRecordsImage.Visible = False
                SupplierGrid.Visible = True
            End If

            ' Index 4 is the Balance column, the fifth field after Id is removed, formatted with
            ' en-IN digit grouping.
            SupplierGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            SupplierGrid.RowTemplate.Height = 35
            SupplierGrid.DataSource = dt
            SupplierGrid.ClearSelection()

            ' Compute returns DBNull for an empty table, so the fallback "0" is used and converted
            ' to Decimal on assignment.
            Dim sum As Decimal = IIf(IsDBNull(dt.Compute("SUM(Balance)", "")), "0", dt.Compute("SUM(Balance)", ""))
            TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & sum.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

            If totalpercent > 0 Then
                ' Above 20 percent, the ratio is shown in red with a warning. At exactly 20 or
                ' below, it is shown in green.
                If totalpercent > 20 Then
                    QuickInfoLabel1.Text = "Amount payables are " & totalpercent & "% of total sale in the last 90 days period"
                    QuickInfoLabel1.ForeColor = Color.Red
                    QuickInfoLabel2.Text = "Attention!! Try to reduce amount payables otherwise it may leads to cash flow issue."
                    QuickInfoLabel2.ForeColor = Color.Red
                Else
                    QuickInfoLabel1.Text = "Amount payables are " & totalpercent & "% of total sale in the last 90 days period"
                    QuickInfoLabel1.ForeColor = Color.Green
                    QuickInfoLabel2.Text = "Good!! Your amount payables are in safe limit and try to maintain this ratio."
                    QuickInfoLabel2.ForeColor = Color.Green
                End If
            ElseIf totalpercent = 0 Then
                QuickInfoLabel1.Text = "Amount payables are " & totalpercent & "% of total sale in the last 90 days period"
                QuickInfoLabel1.ForeColor = Color.Green
                QuickInfoLabel2.Text = ""
                QuickInfoLabel2.ForeColor = Color.Red
            Else
                QuickInfoLabel1.Text = "Amount payables are " & totalpercent & "% of total sale in the last 90 days period"
                QuickInfoLabel1.ForeColor = Color.Red
                QuickInfoLabel2.Text = "Urgent!! Try to reduce amount payables otherwise it may leads to cash flow issue."
                QuickInfoLabel2.ForeColor = Color.Red
            End If

            loadgraphitems()
        End If
    End Sub

    ''' <summary>
    ''' While a search runs, the close is cancelled and the form is disabled. RunWorkerCompleted
    ''' then sees cancel and closes the form after DoWork finishes.
    ''' </summary>
    Private Sub frmreportsupplieracbalances_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LoadWorker.IsBusy Then
            cancel = True
            ' Cancel the asynchronous operation.
            If LoadWorker.IsBusy = True Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region "Misc Events"

    Private Sub frmreportsupplieracbalances_keydown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Colours the Balance cell of each row: red for negative (payable), green otherwise.
    ''' </summary>
    Private Sub SupplierGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles SupplierGrid.CellFormatting
        ' Reads the row through dt.DefaultView, so the grid row index maps to the right record
        ' after the grid sorts the bound table.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1 Then
            If CDec(Val(dt.DefaultView(e.RowIndex).Item("Balance").ToString)) < 0 Then
                SupplierGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
            Else
                SupplierGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Green
            End If
        End If
    End Sub

#End Region

#Region "Load Graph Items"

    ''' <summary>
    ''' Hides the grid lines, axis lines, labels and ticks, then plots one point per row of dt2,
    ''' padded to ten points.
    ''' </summary>
    Private Sub loadgraphitems()
        PayablesChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        PayablesChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        PayablesChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        PayablesChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        PayablesChart.ChartAreas(0).AxisX.LineWidth = 0
        PayablesChart.ChartAreas(0).AxisY.LineWidth = 0

        PayablesChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        PayablesChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        PayablesChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        PayablesChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        PayablesChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        PayablesChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
        PayablesChart.Series("Series1").Points.Clear()

        ' The New table is replaced at once: dt refers to dt2 itself, so the padding rows below
        ' are added to dt2. DoWork clears dt2 before each search.
        Dim dt As New DataTable
        dt = dt2

        Dim i As Integer = 0
        Dim rowcount = dt.Rows.Count

        If rowcount <= 0 Then
            PayablesChart.Visible = False
            Exit Sub
        Else
            PayablesChart.Visible = True
        End If

        ' Rows from DoWork are capped at ten, so the padding loop below always ends with exactly
        ' ten rows.
        Dim x As Integer = 10 - rowcount

        ' Pads with blank-named zero rows until there are ten. For three payables, seven ("", 0)
        ' rows are added.
        If rowcount < 10 Then
Line1:
            dt.Rows.Add("", 0)
            rowcount = rowcount + 1
            If rowcount <> 10 Then
                GoTo Line1
            End If
        End If

        ' Descending order puts the zero padding first, then payables from smallest to largest,
        ' ending with the most negative value.
        dt.DefaultView.Sort = "Amount DESC"
        dt = dt.DefaultView.ToTable()

        Dim counter As Integer = 0
        For Each dtr As DataRow In dt.Rows
            If counter > 10 Then
                Exit For
            End If
            ' Every point uses the same X value and the Amount as Y, so the points are told apart
            ' only by their labels.
            PayablesChart.Series("Series1").Points.AddXY(0.0, Val(dtr("Amount")))
            PayablesChart.Series("Series1").YValueMembers = Val(dtr("Amount"))
            ' Padding rows have an empty name and get no label.
            If dtr("Supplier").ToString = "" Then
            Else
                ' Names longer than 25 characters are cut to 25 and end with "...". The amount is
                ' negated back to a positive figure, so -1500 shows as 1,500.00.
                If dtr("Supplier").ToString.Length > 25 Then
                    PayablesChart.Series("Series1").Points(i).Label = dtr("Supplier").ToString.Substring(0, 25) & "... : " & cur & " " & (CDec(Val(dtr("Amount")) * -1)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Else
                    PayablesChart.Series("Series1").Points(i).Label = dtr("Supplier").ToString & " : " & cur & " " & (CDec(Val(dtr("Amount")) * -1)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If
            i = i + 1
            counter = counter + 1
        Next
        PayablesChart.ResetAutoValues()

    End Sub

#End Region

#Region "Print, Email, Export and Export to Excel"

    ''' <summary>
    ''' Rebuilds dt5 from dt only when enableselectionchanged is set, so repeated exports without a
    ''' new search or sort reuse the same rows.
    ''' </summary>
    Private Sub loaddt1()
        'Build Export and Print Table
        If enableselectionchanged = True Then
            Dim col1 As String = String.Empty
            Dim col2 As String = String.Empty
            Dim col3 As String = String.Empty
            Dim col4 As String = String.Empty
            Dim col5 As String = String.Empty
            Dim col6 As String = String.Empty
            dt5.Clear()
            Dim coln As Integer = 1

            ' Goes through dt.DefaultView, so a sort the user applied in the grid sets both the
            ' export order and the serial numbers in col1.
            For Each dtr As DataRow In dt.DefaultView.ToTable().Rows
                col1 = coln
                col2 = dtr("CompanyName").ToString
                col3 = dtr("Address").ToString
                col4 = dtr("City").ToString
                col5 = dtr("ContactNo").ToString
                ' Formatted with en-IN grouping, so 1234567.5 becomes "12,34,567.50". Col7 and
                ' Col8 stay empty.
                col6 = Val(CDec(dtr("Balance"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                dt5.Rows.Add(col1, col2, col3, col4, col5, col6)
                coln = coln + 1
            Next

            enableselectionchanged = False
        End If
    End Sub

    ''' <summary>
    ''' A grid sort changes dt's view order, so dt5 is marked for rebuilding before the next export.
    ''' </summary>
    Private Sub SupplierGrid_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles SupplierGrid.Sorted
        enableselectionchanged = True
    End Sub

    ''' <summary>
    ''' Answering anything but No starts the PDF export. The print and email handlers below follow
    ''' the same pattern.
    ''' </summary>
    Private Sub PdfButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PdfButton.Click
        If isExportOrPrint <> True Then
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                Reportwork("EXPORT")
            End If
        End If
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        If isExportOrPrint <> True Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                Reportwork("PRINT")
            End If
        End If
    End Sub

    Private Sub EmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailButton.Click
        If isExportOrPrint <> True Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                Reportwork("EMAIL")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by print, PDF export and email. It refreshes dt5, binds the header data and dt5 to
    ''' the embedded report, and hands the action name to HandleReportAction.
    ''' </summary>
    Private Sub Reportwork(ByVal strUpdate As String)
        If LoadWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        loaddt1()
        If dt5.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim strmsg As String = String.Empty

            ' Header data for the report's DataSet1; the supplier rows go to DataSet2.
            dt1 = BillingData.GetHeaderPrintData("")

            Me.Cursor = Cursors.WaitCursor
            Dim lr As New LocalReport
            Try
                lr.DataSources.Add(New ReportDataSource("DataSet1", dt1))
                lr.DataSources.Add(New ReportDataSource("DataSet2", dt5))
                lr.ReportEmbeddedResource = "ZalvoVia.rptsupplieramounts.rdlc"

                Dim exportdirectory As String = String.Empty
                ' The temp export folder is deleted and recreated on each run, so only the newest
                ' file is left in it.
                exportdirectory = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
                If System.IO.Directory.Exists(exportdirectory) = False Then
                    System.IO.Directory.CreateDirectory(exportdirectory)
                Else
                    System.IO.Directory.Delete(exportdirectory, True)
                    System.IO.Directory.CreateDirectory(exportdirectory)
                End If

                Dim str As String = "Supplier_Balances.pdf"
                exportfilepath = exportdirectory & "\" & str

                ' strUpdate is passed on unchanged as "EXPORT", "PRINT" or "EMAIL". The returned
                ' string chooses the message below.
                strmsg = InvoicePrinter2.HandleReportAction(strUpdate, exportdirectory, str, exportfilepath, lr, "", "")

                lr.Dispose()

                Me.Cursor = Cursors.Default

                ' Only a PDF export gets a success message; a successful print or email shows
                ' nothing.
                If strmsg = "SUCCESS" Then
                    If strUpdate = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                ElseIf strmsg = "INVALID" Then
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Catch ex As Exception
                lr.Dispose()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds an .xlsx file from dt5 after the same busy and empty checks as Reportwork, asks where
    ''' to save it, then opens the saved file with its associated program.
    ''' </summary>
    Private Sub ExcelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelButton.Click
        If isExportOrPrint <> True Then
            If LoadWorker.IsBusy Then
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            loaddt1()

            If dt5.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    'Exporting to EXCEL
                    Try
                        Using xlPackage As OfficeOpenXml.ExcelPackage = New OfficeOpenXml.ExcelPackage
                            Dim worksheet As OfficeOpenXml.ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Supplier Balances")

                            ' With headers on, row 1 gets the column names Col1 to Col8 and the
                            ' data starts in row 2.
                            worksheet.Cells("A1").LoadFromDataTable(dt5, True)

                            worksheet.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))

                            '' Format column width
                            worksheet.Column(1).Width = 15
                            worksheet.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                            worksheet.Column(2).Width = 40
                            worksheet.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                            worksheet.Column(3).Width = 20
                            worksheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                            worksheet.Column(4).Width = 20
                            worksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                            worksheet.Column(5).Width = 40
                            worksheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                            worksheet.Column(6).Width = 20
                            worksheet.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

                            ' Replaces the generic column names in row 1 with readable titles.
                            worksheet.Cells("A1").Value = "SNo."
                            worksheet.Cells("B1").Value = "Supplier Name"
                            worksheet.Cells("C1").Value = "Address"
                            worksheet.Cells("D1").Value = "City"
                            worksheet.Cells("E1").Value = "Contact No."
                            worksheet.Cells("F1").Value = "Ledger Balance"
                            ' Col7 and Col8 hold no data, so their header cells are blanked.
                            worksheet.Cells("G1").Value = ""
                            worksheet.Cells("H1").Value = ""

                            ' The header style runs to the last worksheet column, XFD, so the
                            ' whole first row is shaded.
                            With worksheet.Cells("A1:XFD1")
                                .Style.Font.Bold = True
                                .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                                .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                                .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                                .Style.Fill.BackgroundColor.SetColor(Drawing.Color.WhiteSmoke)
                            End With

                            Dim saveDialog1 As New SaveFileDialog()
                            saveDialog1.FileName = "Supplier_Balances"
                            saveDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                            saveDialog1.FilterIndex = 1
                            If saveDialog1.ShowDialog() = DialogResult.OK Then
                                ' The file is created and closed first, then overwritten with the
                                ' package bytes.
                                IO.File.Create(saveDialog1.FileName).Close()
                                System.IO.File.WriteAllBytes(saveDialog1.FileName, xlPackage.GetAsByteArray())
                                Me.Cursor = Cursors.Default
                                System.Diagnostics.Process.Start(saveDialog1.FileName)
                            End If
                        End Using

                        Me.Cursor = Cursors.Default
                    Catch ex As Exception
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

#End Region

#Region "Buttons"

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs a search through the Search button's click handler.
    ''' </summary>
    Private Sub searchkeydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

#End Region

End Class
