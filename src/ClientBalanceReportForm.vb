' Lists clients that are not marked deleted and match a search keyword, with each client's account
' balance. It also charts the ten largest outstanding (negative) balances and compares their total
' with sales from the last 90 days. Shown creates the table schemas and starts LoadWorker. Its
' DoWork fills dtClients, dtSorting, the totals and the export table dtPreview, and the completed
' handler binds the grid, sets the summary labels and draws the chart from dtSorting. The print,
' PDF, email and Excel buttons all read dtPreview, so they show the last completed load.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class ClientBalanceReportForm
    ''' <summary>
    ''' Connection string shared by every query in the form; each query opens its own connection
    ''' from it.
    ''' </summary>
    Dim ConString As String = BillingData.GetConnectionString()
    Dim ConDB As New SqlCeConnection(ConString)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, used in the chart point labels; the total label uses
    ''' Defaults.CurrencySymbol instead.
    ''' </summary>
    Dim cur As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol

    ''' <summary>
    ''' Search results bound to the grid: FullName, City, MobileNo, Address and a computed Balance
    ''' column. Each load replaces it with a new table.
    ''' </summary>
    Dim dtClients As New DataTable
    Dim dtChart As New DataTable
    ''' <summary>
    ''' Up to ten largest outstanding balances, stored as positive amounts. The worker fills it and
    ''' LoadChart reads it, and LoadChart also adds blank padding rows to it.
    ''' </summary>
    Dim dtSorting As New DataTable
    ''' <summary>
    ''' Eight string columns of formatted rows for print, PDF, email and Excel. Rows follow the
    ''' grid's sort order at the time the table was built.
    ''' </summary>
    Dim dtPreview As New DataTable
    ''' <summary>
    ''' Set when the form is closed while the worker runs, so the completed handler closes the form
    ''' instead of updating controls.
    ''' </summary>
    Dim CancelAllow As Boolean = False
    ''' <summary>
    ''' Sum of the negative client balances, so it is zero or below. It is reset at the start of
    ''' each load.
    ''' </summary>
    Dim TotalOutstandingAmount As Decimal = Nothing
    ''' <summary>
    ''' Outstanding total as a percentage of last-90-day sales, rounded to two places; 0 when there
    ''' were no sales.
    ''' </summary>
    Dim AmountReceivable As Decimal = Nothing
    ''' <summary>
    ''' Trimmed search text copied on the UI thread before the worker starts; DoWork reads this
    ''' field rather than the text box.
    ''' </summary>
    Dim strsearch As String = String.Empty
    ''' <summary>
    ''' When True, CreateBalanceList rebuilds dtPreview. The worker and the grid's Sorted event set
    ''' it, and CreateBalanceList clears it.
    ''' </summary>
    Dim blnSorted As Boolean = False
    ''' <summary>
    ''' Set in Shown when the export role is missing in admin mode. While it is set, the print, PDF,
    ''' email and Excel handlers exit at once.
    ''' </summary>
    Dim blnRestrictPrintEmailExport As Boolean = False
    Dim dtCompanyInfo As New DataTable
    Dim ReportPDFPath As String = String.Empty

    Private Sub frmreportclientamount_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        'CHECK FORM PERMISSION
        If UserRights.IsAllowed("customer_account_balances_report", "View") = False Then
            ' Without View permission the user is warned and the form closes.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' Puts the caret in the search box so the user can type and press Enter to search.
        NameSearchBox.Focus()
    End Sub

    Private Sub frmReportClients_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'If the user only has the Lite Edition
        If AccessControl.IsAdminMode = True Then
            ' The restrictions below apply only in admin mode without the export role; otherwise
            ' the grid keeps its designer settings.
            If AccessControl.IsRoleValid("report.export") = False Then

                'Make the grid read only - they won't be able to drag / select any cells
                BalancesGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                BalancesGrid.MultiSelect = False
                ' With single-cell selection and clipboard copy off, grid contents cannot be
                ' copied out as a way around the blocked exports.
                BalancesGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                'Disable the print / export / email buttons
                blnRestrictPrintEmailExport = True

                'Set tooltip for the print / export / email buttons
                Me.HelpTooltip.SetToolTip(Me.ExcelButton, "This feature is not available in the Lite Edition.")
                Me.HelpTooltip.SetToolTip(Me.PdfButton, "This feature is not available in the Lite Edition.")
                Me.HelpTooltip.SetToolTip(Me.EmailButton, "This feature is not available in the Lite Edition.")
                Me.HelpTooltip.SetToolTip(Me.PrintButton, "This feature is not available in the Lite Edition.")

            End If
        End If

        'PREPARE DATATABLE SCHEMA
        CreateDataTableSchema()
        ' These add columns to the form-level tables, and adding a column name that already exists
        ' throws, so they run once per form, here. They must run before StartBalanceLoad fills the
        ' tables.
        CreateBalanceListForExport()
        ' The first load has empty search text, so it lists every client not marked deleted.
        StartBalanceLoad()
    End Sub

    Private Sub CreateBalanceListForExport()
        ' Filled by CreateBalanceList in this order: SNo, name, address, city, mobile, balance and
        ' two blank columns. The Excel export replaces these header names with readable ones.
        dtPreview.Columns.Add("Col1", GetType(String))
        dtPreview.Columns.Add("Col2", GetType(String))
        dtPreview.Columns.Add("Col3", GetType(String))
        dtPreview.Columns.Add("Col4", GetType(String))
        dtPreview.Columns.Add("Col5", GetType(String))
        dtPreview.Columns.Add("Col6", GetType(String))
        dtPreview.Columns.Add("Col7", GetType(String))
        dtPreview.Columns.Add("Col8", GetType(String))
    End Sub

    Private Sub CreateDataTableSchema()
        ' Amount holds the outstanding balance with its sign flipped, so the largest debt is the
        ' largest number.
        dtSorting.Columns.Add("Client", GetType(String))
        dtSorting.Columns.Add("Amount", GetType(Decimal))
    End Sub

    'SUB TO PREPARE SEARCH QUERY BASED ON KEYWORD
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' The button, and Enter in the search box, both go through StartBalanceLoad.
        StartBalanceLoad()
    End Sub

    'FUNCTION TO SEARCH DATA BASED ON KEYWORD
    Friend Sub StartBalanceLoad()
        ' Calling RunWorkerAsync on a busy worker throws, so a second request during a load is
        ' refused with a message.
        If LoadWorker.IsBusy <> True Then

            'Show the loading message and hide the other image 
            LoadingImage.Visible = True
            ' The grid stays hidden until the completed handler chooses between the grid and the
            ' no-records image.
            NoRecordsImage.Visible = False
            BalancesGrid.Visible = False

            ' The keyword is captured here, before the worker starts, because DoWork runs off the
            ' UI thread.
            strsearch = Trim(NameSearchBox.Text)

            'Start Backgroud Worker to Load Grid
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork
        'LOGIC IS AS FOLLOWS:-
        '	* QUERY FROM DB AS PER THE CONDITIONS
        '	* CALCULATE THE AMOUNT RECEIVABLES FOR EACH CLIENT AND STORE IN DT
        '	* SAVE THE TOTAL OUTSTANDING IN A VARIABLE
        '	* CALCULATE THE AMOUNT PERCENTAGE 

        'DAL CODE
        Using ConnectionNew As New SqlCeConnection(ConString)
            ' The keyword is wrapped in % on both sides, so it matches anywhere in the name,
            ' mobile number or address. Results come newest Id first.
            Using command As New SqlCeCommand("SELECT FullName, City, MobileNo, Address, ClientId from ClientRegister WHERE Deleted = 0 and (FullName like @SearchKeyword OR MobileNo like @SearchKeyword OR Address like @SearchKeyword) Order By Id Desc", ConnectionNew)
                ' One named parameter serves all three LIKE clauses.
                command.Parameters.AddWithValue("SearchKeyword", "%" & strsearch & "%")
                Using da As New SqlCeDataAdapter(command)
                    ' A new table on each run, so the Balance column added below starts from the
                    ' query's own schema.
                    dtClients = New DataTable
                    da.Fill(dtClients)
                End Using
            End Using
        End Using

        'Add balance column
        dtClients.Columns.Add("Balance", GetType(System.Decimal))

        'CALCULATING BALANCE FOR EACH CLIENT AND STORE IN DT
        Dim clientBalance As Decimal = Nothing

        ' intLoop tracks the position of the current row so its balance can be written back by
        ' index.
        Dim intLoop As Integer = 0
        ' Cleared so the total counts only this run's clients.
        TotalOutstandingAmount = Nothing

        For Each drclients As DataRow In dtClients.Rows
            ' A negative balance is treated as money the client owes; only negatives add to the
            ' outstanding total.
            clientBalance = BillingData.GetAccountBalance(drclients("ClientId").ToString, "CLIENT")
            dtClients.Rows(intLoop)("Balance") = clientBalance

            'UPDATE THE OUTSTANDING AMOUNT
            If clientBalance < 0 Then TotalOutstandingAmount += clientBalance

            intLoop += 1
        Next

        'Remove clientid column - not required for grid
        intLoop = 0
        ' ClientId was needed only to fetch balances. Removing it leaves Balance at column index
        ' 4, which the grid formatting and styling rely on.
        dtClients.Columns.Remove("ClientId")

        'GETTING TOP 10 CLIENTS WITH HIGHEST AMOUNT RECEIVABLE and store in dt
        'FIRST EMPTY DT
        dtSorting.Clear()

        ' A copy is sorted so that dtClients' own DefaultView order, used by the grid and the
        ' export, is left alone.
        Dim tempdt As New DataTable
        tempdt = dtClients.Copy

        'Sort
        tempdt.DefaultView.Sort = "Balance ASC"

        'convert to datatable
        tempdt = tempdt.DefaultView.ToTable

        'LOOP THROUGH THE SORTED DT
        Dim intcounter As Integer = 1
        ' Example: balances -500, 100 and -200 sort to -500, -200, 100. dtSorting receives 500 and
        ' 200, and the positive balance is skipped.
        For Each dr As DataRow In tempdt.Rows

            'BREAK THE LOOP IF LIMIT IS REACHED
            If intcounter > 10 Then Exit For

            ' Only debts are charted. The counter rises only when a row is added, so up to ten
            ' debtors are taken.
            If CDec(dr("Balance")) < 0 Then
                dtSorting.Rows.Add(dr("FullName").ToString, CDec(dr("Balance")) * -1)
                intcounter += 1
            End If
        Next

        'CALCULATE THE AMOUNT RECEIVABLE PERCENTAGE WITH RESPECT TO TURNOVER OF LAST 3 MONTHS
        'FIRST GET THE TURNOVER
        Dim sales As Decimal = Nothing
        ' Reset to 0 so an earlier run's percentage cannot carry over.
        AmountReceivable = Nothing

        Dim strsales As String = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"

        Using ConectionSales As New SqlCeConnection(ConString)
            Using commandSales As New SqlCeCommand(strsales, ConectionSales)

                ' The window runs from the date 90 days before now through today's date.
                commandSales.Parameters.AddWithValue("FromDate", AppUtilities.AddDaysTo(Now, -90).Date)
                commandSales.Parameters.AddWithValue("ToDate", Now.Date)

                ConectionSales.Open()
                Using ReaderSales = commandSales.ExecuteReader
                    If ReaderSales.Read Then
                        ' SUM over no matching rows returns one row holding NULL, so sales stays 0
                        ' and the percentage falls back to 0.
                        If ReaderSales("Expr1") Is DBNull.Value = True Then
                            GoTo SkipSet
                        Else
                            sales = CDec(Val(ReaderSales("Expr1")))
                        End If


                    Else
                        sales = Nothing
                        ReaderSales.Close()
                        GoTo SkipSet
                    End If

SkipSet:

                End Using
            End Using
        End Using

        'CALCULATE THE PERCENTAGE 
        If sales > 0 Then
            ' The total is zero or negative, so it is negated; -800 against sales of 4000
            ' gives 20.
            AmountReceivable = Math.Round(((TotalOutstandingAmount * -1) / sales) * 100, 2)
        Else
            ' With no sales in the window the percentage is 0, so the summary shows 0% even when
            ' balances are outstanding.
            AmountReceivable = Nothing
        End If

        'SET THIS BOOLEAN VALUE TO TRUE
        blnSorted = True

        'CALL CREATE BALANCE LIST SUB
        CreateBalanceList()
    End Sub

    Private Sub BackgroundLoadGrid_Finished(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' Set by FormClosing. The worker has finished by now, so this Close is not deferred again.
        If CancelAllow = True Then
            Me.Close()
            CancelAllow = False
            Exit Sub
        End If

        'Hide the loading message
        LoadingImage.Visible = False

        'Show the appropriate image depending on whether grid has items or not
        If dtClients.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then
            ' Counts the current rows of the new result table; an empty search result shows the
            ' no-records image.
            NoRecordsImage.Visible = True
            BalancesGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            BalancesGrid.Visible = True
        End If

        ' Column 4 is Balance; en-IN formatting gives Indian digit grouping such as 1,00,000.00.
        BalancesGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        'FOR SEEING ROWS NEATLY
        BalancesGrid.RowTemplate.Height = 40

        BalancesGrid.DataSource = dtClients
        BalancesGrid.ClearSelection() 'SO THAT FIRST ROW LOOKS UNSELECTED
        ' The total keeps its sign, so outstanding debts of 800 show as "-800.00" after the
        ' currency symbol.
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & TotalOutstandingAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        'SET THE QUICK INFO FOR RECEIVABLES
        If AmountReceivable > 0 Then
            ' Strictly above 20 turns red: 20.5 is red and exactly 20 is green.
            If AmountReceivable > 20 Then
                QuickInfoLine1Label.Text = "Amount receivables are " & AmountReceivable & "% of total sale in the last 90 days period"
                QuickInfoLine1Label.ForeColor = Color.Red
                QuickInfoLine2Label.Text = "Attention!! Try to reduce amount receivables otherwise it may leads to cash flow issue."
                QuickInfoLine2Label.ForeColor = Color.Red
            Else
                QuickInfoLine1Label.Text = "Amount receivables are " & AmountReceivable & "% of total sale in the last 90 days period"
                QuickInfoLine1Label.ForeColor = Color.Green
                QuickInfoLine2Label.Text = "Good!! Your amount receivables are in safe limit and try to maintain this ratio."
                QuickInfoLine2Label.ForeColor = Color.Green
            End If
        ElseIf AmountReceivable = 0 Then

            ' Zero also covers the case where there were no sales in the 90-day window.
            QuickInfoLine1Label.Text = "Amount receivables are " & AmountReceivable & "% of total sale in the last 90 days period"
            QuickInfoLine1Label.ForeColor = Color.Green
            QuickInfoLine2Label.Text = ""
            QuickInfoLine2Label.ForeColor = Color.Red
        Else
            QuickInfoLine1Label.Text = "Amount receivables are " & AmountReceivable & "% of total sale in the last 90 days period"
            QuickInfoLine1Label.ForeColor = Color.Red
            QuickInfoLine2Label.Text = "Urgent!! Try to reduce amount receivables otherwise it may leads to cash flow issue."
            QuickInfoLine2Label.ForeColor = Color.Red
        End If

        'LOAD AMOUNTS WISE CHART VALUE
        LoadChart()
    End Sub

    'SUB TO LOAD THE CHART WITH CLIENT AMOUNTS TOP RECEIVABLES
    Private Sub LoadChart()

        'Remove the major vertical line for X-Axis
        ClientsChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        'Remove the major horizontal line for Y-Axis
        ClientsChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        'Remove the minor verical lines for X-Axis
        ClientsChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        'Remove the minor horizontal lines for Y-Axis
        ClientsChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        'Set the chart axis line width to zero for X-Axis 
        ClientsChart.ChartAreas(0).AxisX.LineWidth = 0
        'Set the chart axis line width to zero for Y-Axis
        ClientsChart.ChartAreas(0).AxisY.LineWidth = 0
        'Remove axis label marks
        ClientsChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        ClientsChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        'Remove axis tick marks
        ClientsChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        ClientsChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        ClientsChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        ClientsChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        'REMOVE ALL EXISTING POINTS
        ClientsChart.Series("Series1").Points.Clear()

        'PASSING TO FILL INTO GRAPH TO SHOW AMOUNTS
        Dim intCounter As Integer = 1
        ' Position of the point just added, used to set its label.
        Dim intTruePosition As Integer = 0

        Dim dt As New DataTable
        ' dt refers to dtSorting itself, not a copy, so the padding rows below go into dtSorting;
        ' the worker's Clear removes them on the next load.
        dt = dtSorting

        Dim introwcount As Integer = 0

        introwcount = dt.Rows.Count

        ' With no outstanding balances the chart is hidden and no points are added.
        If introwcount > 0 Then
            ClientsChart.Visible = True
        Else
            ClientsChart.Visible = False
            Exit Sub
        End If

        ' Pads to ten rows with amount 0 and no name so the chart always has ten bars, e.g. two
        ' debtors plus eight blanks.
        If introwcount < 10 Then
            Do Until introwcount = 10
                dt.Rows.Add("", 0)
                introwcount += 1
            Loop
        End If

        'Sort
        dt.DefaultView.Sort = "Amount ASC"

        'convert to datatable
        dt = dt.DefaultView.ToTable

        'LOOP THROUGH THE SORTED DT
        intCounter = 0
        ' After the ascending sort the padding zeros come first and the largest debt comes last.
        ' With exactly ten rows the exit check below is never reached.
        For Each dr As DataRow In dt.Rows

            'BREAK THE LOOP IF LIMIT IS REACHED
            If intCounter > 10 Then Exit For

            ClientsChart.Series("Series1").Points.AddXY(0, Val(dr("Amount")))

            ClientsChart.Series("Series1").YValueMembers = Val(dr("Amount"))

            ' Padding rows have empty names, so their bars get no label.
            If dr("Client").ToString <> "" Then

                If dr("Client").ToString.Length > 25 Then
                    ' Names longer than 25 characters are cut to 25 and followed by "...". The
                    ' stored positive amount is negated again, so the label shows a negative
                    ' figure.
                    ClientsChart.Series("Series1").Points(intTruePosition).Label = dr("Client").ToString.Substring(0, 25) & "... : " & cur & " " & (Val(dr("Amount")) * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Else
                    ClientsChart.Series("Series1").Points(intTruePosition).Label = dr("Client").ToString & " : " & cur & " " & (Val(dr("Amount")) * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If

            intTruePosition += 1
            intCounter += 1
        Next

        ' Recomputes axis ranges from the newly added points.
        ClientsChart.ResetAutoValues()
    End Sub

    Private Sub frmreportclientamounts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The close is deferred: it is cancelled and the form disabled. The completed handler then
        ' sees CancelAllow and closes the form.
        If LoadWorker.IsBusy = True Then
            CancelAllow = True
            If LoadWorker.IsBusy = True Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    'HANDLE ESCAPE KEY
    Private Sub frmreportclientamounts_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles BalancesGrid.CellFormatting
        'Check row index
        If e.RowIndex >= 0 AndAlso e.RowIndex <= (dtClients.Rows.Count - 1) Then

            ' Reads through DefaultView so the row index follows the grid's current sort of the
            ' bound table. Negative balances are red; zero and positive are green.
            If CDec(Val(dtClients.DefaultView(e.RowIndex)("Balance").ToString)) < 0 Then
                BalancesGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
            Else
                BalancesGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Green
            End If
        End If
    End Sub

    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        If blnRestrictPrintEmailExport = True Then Exit Sub
        ' Button2 (No) is the default, so pressing Enter does not confirm.
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        PrintExportEmailReportCustom("EXPORT")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If blnRestrictPrintEmailExport = True Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        PrintExportEmailReportCustom("PRINT")
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If blnRestrictPrintEmailExport = True Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        PrintExportEmailReportCustom("EMAIL")
    End Sub

    'Function to export, print or email report
    Private Sub PrintExportEmailReportCustom(ByVal strReportOption As String)

        ' dtPreview is empty before the first load finishes or when the search found nothing.
        If dtPreview.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim rptOption As String = String.Empty

        dtCompanyInfo = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Dim rpt As New LocalReport

        Try
            ' DataSet1 carries the company header data and DataSet2 the report rows; the names
            ' must match the data sets in the embedded report.
            rpt.DataSources.Add(New ReportDataSource("DataSet1", dtCompanyInfo))
            rpt.DataSources.Add(New ReportDataSource("DataSet2", dtPreview))
            rpt.ReportEmbeddedResource = "ZalvoVia.rptclientamounts.rdlc"

            'SAVE THE PDF
            Dim setpath As String = String.Empty

            setpath = IO.Path.Combine(System.IO.Path.GetTempPath, "ZalvoVia")

            ' The folder is deleted and recreated on each run, so it holds only the newest PDF.
            If IO.Directory.Exists(setpath) = False Then
                IO.Directory.CreateDirectory(setpath)
            Else
                IO.Directory.Delete(setpath, True)
                IO.Directory.CreateDirectory(setpath)
            End If

            Dim FileName As String = "Client_Balances.pdf"
            ReportPDFPath = setpath & "\" & FileName
            ' Returns a status string. Only "SUCCESS" and "INVALID" are acted on, and only EXPORT
            ' gets a success message here.
            rptOption = InvoicePrinter2.HandleReportAction(strReportOption, setpath, FileName, ReportPDFPath, rpt, "", "") 'Save System generated PDF as a temp file in system's Temp folder.

            rpt.Dispose()
            Me.Cursor = Cursors.Default

            'RESPONSE AS PER PRINT/EXPORT PDF/EMAIL
            If rptOption = "SUCCESS" Then
                If strReportOption = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf rptOption = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If blnRestrictPrintEmailExport = True Then Exit Sub
        ' This checks for data before asking for confirmation, whereas the PDF, print and email
        ' path checks afterwards.
        If dtPreview.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            'Make an excel package from the grid's data
            Dim excel As ExcelPackage = New ExcelPackage
            Dim ws As ExcelWorksheet = excel.Workbook.Worksheets.Add("Customer Balances")

            ' With the header flag True, row 1 receives Col1 to Col8; the lines below replace them
            ' with readable headers and leave G and H blank.
            ws.Cells("A1").LoadFromDataTable(dtPreview, True)
            ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            ' Widths and alignments follow dtPreview's column order, with the balance column
            ' right-aligned.
            ws.Column(1).Width = 15 'SNo.
            ws.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(2).Width = 40 'Customer
            ws.Column(2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(3).Width = 40 'Address
            ws.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(4).Width = 20 'City
            ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(5).Width = 20 'Contact No.
            ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(6).Width = 20 'Ledger Balance
            ws.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            ws.Cells("A1").Value = "SNo."
            ws.Cells("B1").Value = "Customer"
            ws.Cells("C1").Value = "Address"
            ws.Cells("D1").Value = "City"
            ws.Cells("E1").Value = "Contact No."
            ws.Cells("F1").Value = "Ledger Balance"
            ws.Cells("G1").Value = ""
            ws.Cells("H1").Value = ""

            '...and finally set the title text, font weight, alignment
            Dim Header1 As ExcelRange = ws.Cells("A1:XFD1")
            Header1.Style.Font.Bold = True
            Header1.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            Header1.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            Header1.Style.Fill.PatternType = ExcelFillStyle.Solid
            Header1.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            'And finally save the entire spreadsheet
            Dim SaveFileDialog = New SaveFileDialog
            SaveFileDialog.FileName = "Customer_Receivables"
            SaveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SaveFileDialog.FilterIndex = 1

            If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                ' Creates or empties the file before its bytes are written.
                IO.File.Create(SaveFileDialog.FileName).Close()
                IO.File.WriteAllBytes(SaveFileDialog.FileName, excel.GetAsByteArray)

                'Open the file with default program
                Me.Cursor = Cursors.Default
                ' Opens the saved workbook with the program associated with its extension.
                Process.Start(SaveFileDialog.FileName)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    'HANDLE ENTER KEY
    Private Sub NameSearchBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NameSearchBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter takes the same path as the Search button, and the key is marked handled.
            Me.SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    'Function to Create Balance List for Export / Print / Email
    Private Sub CreateBalanceList()

        'check if re prepare is needed
        If blnSorted = True Then
            Dim strcolone As String = String.Empty
            Dim strcolother As String = String.Empty
            Dim strcolthree As String = String.Empty
            Dim strcolfour As String = String.Empty
            Dim strcolfifth As String = String.Empty
            Dim strcolsixth As String = String.Empty

            'clear the preview dt
            dtPreview.Clear()

            'FILL DATA IN DT
            Dim introws As Integer = 1
            ' Uses DefaultView so the rows follow the grid's current sort, and SNo numbers them
            ' from 1 in that order.
            For Each dr As DataRow In dtClients.DefaultView.ToTable.Rows

                strcolone = introws

                strcolother = dr("FullName").ToString

                strcolthree = dr("MobileNo").ToString

                strcolfour = dr("City").ToString

                ' The balance keeps its sign and uses en-IN grouping, e.g. -150000 becomes
                ' "-1,50,000.00".
                strcolfifth = Val(CDec(dr("Balance"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                strcolsixth = dr("Address").ToString

                ' The argument order puts address before city and mobile, matching the Excel
                ' header order.
                dtPreview.Rows.Add(strcolone, strcolother, strcolsixth, strcolfour, strcolthree, strcolfifth, String.Empty, String.Empty)

                introws += 1
            Next

            'Reset the flag
            blnSorted = False

        End If
    End Sub

    'Reset the boolean value when user clicks on a column for sorting
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles BalancesGrid.Sorted
        ' Marks dtPreview as out of date, so the next CreateBalanceList call rebuilds it in the
        ' new sort order.
        blnSorted = True
    End Sub
End Class
