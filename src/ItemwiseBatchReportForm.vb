' Lists in-stock batches of products that are not past expiry, grouped per product with a
' per-product total, and offers print, PDF, email and Excel output of the list. LoadBatches turns
' the combo and keyword filters into the Search fields, then starts LoadWorker. DoWork queries the
' batches, gets each one's balance and days left, and builds the grid table dt. RunWorkerCompleted
' copies dt into dtAvailableBatchSummary and binds the grid. GenerateReport and the Excel handler
' read only dtAvailableBatchSummary, so they export what the last completed load produced.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO

Public Class ItemwiseBatchReportForm
    'variable to record the connection string of compact database fetched from datamodule
    Dim connstr As String = BillingData.GetConnectionString()
    'variable to pass sql connection for database operations
    Dim conn As SqlCeConnection = New SqlCeConnection(connstr)
    'table variable for data loaded from database
    Dim dtDataLoad As DataTable = New DataTable()
    'variable for table to store data to show in pdf and view report
    Dim dtAvailableBatchSummary As DataTable = New DataTable()
    'table variable for batch summary grid
    Dim dt As DataTable

    ''' <summary>
    ''' Set by FormClosing when the user closes during a load; RunWorkerCompleted then closes the
    ''' form instead of showing results.
    ''' </summary>
    Dim CloseForm As Boolean = False

    ''Variable for search conditions
    Dim SearchGroup As String = String.Empty
    Dim SearchBrand As String = String.Empty
    Dim SearchKeyword As String = String.Empty
    Dim SearchBalance As Decimal = 0

    Dim CurrentGroupId As String = String.Empty
    Dim CurrentBrandId As String = String.Empty
    Dim CurrentProductId As String = String.Empty

    'Lite edition Control Variables
    Dim LiteEdition As Boolean = False

    ''' <summary>
    ''' Header data for the report's DataSet1, refetched on each GenerateReport call.
    ''' </summary>
    Dim dtEnterprise As DataTable = New DataTable()

    ''' <summary>
    ''' Full path of the PDF that GenerateReport passes to the report handler, inside the temp
    ''' folder it recreates.
    ''' </summary>
    Dim PDFFilePath As String = String.Empty


    Private Sub frmreportavailablebatchno_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' A user without View rights on this report gets a message and the form closes before any
        ' combo or query work runs.
        If UserRights.IsAllowed("available_batch_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' The grid keeps only its own columns, so dt's helper columns isBold and ItemName are not
        ' added as visible columns.
        BatchGrid.AutoGenerateColumns = False

        PrepareBrandCombo()
        PrepareGroupCombo()
        ' Must run before LoadBatches, because RunWorkerCompleted fills dtAvailableBatchSummary
        ' through these five columns.
        PrepareDatatableSchema()

        GroupComboBox.Focus()

        ' The first load runs with empty combos and keyword, so it lists batches for all products.
        LoadBatches()


    End Sub

    Private Sub PrepareDatatableSchema()
        dtAvailableBatchSummary.Columns.Add("Col1", GetType(String))
        dtAvailableBatchSummary.Columns.Add("Col2", GetType(String))
        dtAvailableBatchSummary.Columns.Add("Col3", GetType(String))
        dtAvailableBatchSummary.Columns.Add("Col4", GetType(String))
        dtAvailableBatchSummary.Columns.Add("Col5", GetType(String))
    End Sub

    Private Sub PrepareGridViewDatatable()
        dt = New DataTable()
        dt.Columns.Add("SNo", GetType(String))
        dt.Columns.Add("Particulars", GetType(String))
        dt.Columns.Add("ExpiryDate", GetType(String))
        dt.Columns.Add("Stock", GetType(String))
        dt.Columns.Add("TimeLeft", GetType(String))
        dt.Columns.Add("isBold", GetType(Boolean))
        dt.Columns.Add("ItemName", GetType(String))
    End Sub

    Private Sub PrepareGroupCombo()
        GroupComboBox.DataSource = BillingData.LoadLookupTable("group")
        GroupComboBox.ValueMember = "Id"
        GroupComboBox.DisplayMember = "GroupName"
        GroupComboBox.Text = ""
    End Sub

    Private Sub PrepareBrandCombo()
        BrandComboBox.DataSource = BillingData.LoadLookupTable("brand")
        BrandComboBox.ValueMember = "Id"
        BrandComboBox.DisplayMember = "BrandName"
        BrandComboBox.Text = ""
    End Sub

    Public Sub LoadBatches()
        ' A BackgroundWorker raises an exception if RunWorkerAsync is called while it is busy, so
        ' a second search is refused instead.
        If LoadWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Reset the search filters variables
        Me.SearchGroup = String.Empty
        Me.SearchBrand = String.Empty

        'Fill the value for group and brand variable based on combo selection
        ''''''Code Start for Group Selection Validations'''''
        If Trim(GroupComboBox.Text) = "" Then
            'do nothing
        Else
            ' In VB a string compared with Nothing equals an empty string, so both a Nothing and
            ' an empty id from the lookup count as an unknown name and stop the search.
            Me.SearchGroup = BillingData.GetGroupIdByName(Trim(GroupComboBox.Text))
            If Me.SearchGroup = Nothing Then
                MessageBox.Show("Select or enter valid group name")
                Exit Sub
            End If
        End If
        ''''''Code Ends for Group Selection Validations'''''

        ''''''Code Start for Brand Selection Validations'''''
        If Trim(BrandComboBox.Text) = "" Then
            'do nothing
        Else
            Me.SearchBrand = BillingData.GetBrandIdByName(Trim(BrandComboBox.Text))
            If Me.SearchBrand = Nothing Then
                MessageBox.Show("Select or enter valid brand name")
                Exit Sub
            End If
        End If
        ''''''Code Ends for Brand Selection Validations'''''

        Me.SearchKeyword = Trim(KeywordTextBox.Text)

        ''Create datatable for binding to grid************
        PrepareGridViewDatatable()
        ''******************************************************************

        LoadingImage.Visible = True
        NoRecordsImage.Visible = False
        BatchGrid.Visible = False


        LoadWorker.RunWorkerAsync()
    End Sub

    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        Dim cmdtext As String = String.Empty

        ' Picks one of eight query texts from the keyword, group and brand filters. All of them
        ' join batches to products, drop deleted rows and rows that expire before today, keep only
        ' PURCHASE and STOCK ADJUSTMENT CREDIT entries, and sort by product name. The grouping
        ' loop below depends on that sort.
        If Me.SearchKeyword = String.Empty Then
            If Me.SearchGroup = String.Empty And Me.SearchBrand = String.Empty Then
                cmdtext = "Select SS.SerialNo, SS.ProductId, SS.ExpiryDate, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ExpiryDate >= @CurrentDate and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT') and SS.ProductId = PM.Id Order By PM.ProductName ASC"
            End If
            If Me.SearchGroup <> String.Empty And Me.SearchBrand = String.Empty Then
                cmdtext = "Select SS.SerialNo, SS.ProductId, SS.ExpiryDate, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ExpiryDate >= @CurrentDate and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT') and PM.GroupName = @GroupId and SS.ProductId = PM.Id Order By PM.ProductName ASC"
            End If
            If Me.SearchGroup = String.Empty And Me.SearchBrand <> String.Empty Then
                cmdtext = "Select SS.SerialNo, SS.ProductId, SS.ExpiryDate, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ExpiryDate >= @CurrentDate and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT') and PM.Brand = @BrandId and SS.ProductId = PM.Id Order By PM.ProductName ASC"
            End If
            If Me.SearchGroup <> String.Empty And Me.SearchBrand <> String.Empty Then
                cmdtext = "Select SS.SerialNo, SS.ProductId, SS.ExpiryDate, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ExpiryDate >= @CurrentDate and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT') and PM.GroupName = @GroupId and PM.Brand = @BrandId and SS.ProductId = PM.Id Order By PM.ProductName ASC"
            End If
        Else
            If Me.SearchGroup = String.Empty And Me.SearchBrand = String.Empty Then
                cmdtext = "Select SS.SerialNo, SS.ProductId, SS.ExpiryDate, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ExpiryDate >= @CurrentDate and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT') and PM.ProductName like @SearchKeyword and SS.ProductId = PM.Id Order By PM.ProductName ASC"
            End If
            If Me.SearchGroup <> String.Empty And Me.SearchBrand = String.Empty Then
                cmdtext = "Select SS.SerialNo, SS.ProductId, SS.ExpiryDate, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ExpiryDate >= @CurrentDate and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT') and PM.ProductName like @SearchKeyword and PM.GroupName = @GroupId and SS.ProductId = PM.Id Order By PM.ProductName ASC"
            End If
            If Me.SearchGroup = String.Empty And Me.SearchBrand <> String.Empty Then
                cmdtext = "Select SS.SerialNo, SS.ProductId, SS.ExpiryDate, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ExpiryDate >= @CurrentDate and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT') and PM.ProductName like @SearchKeyword and PM.Brand = @BrandId and SS.ProductId = PM.Id Order By PM.ProductName ASC"
            End If
            If Me.SearchGroup <> String.Empty And Me.SearchBrand <> String.Empty Then
                cmdtext = "Select SS.SerialNo, SS.ProductId, SS.ExpiryDate, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ExpiryDate >= @CurrentDate and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT') and PM.ProductName like @SearchKeyword and PM.GroupName = @GroupId and PM.Brand = @BrandId and SS.ProductId = PM.Id Order By PM.ProductName ASC"
            End If
        End If

        ' Opens its own short-lived connection from connstr on the worker thread; the form's conn
        ' field is not used here.
        Using con As New SqlCeConnection(connstr)
            Using cmd As New SqlCeCommand(cmdtext, con)
                cmd.Parameters.AddWithValue("CurrentDate", Now.Date)
                ' The keyword is wrapped in % so it matches anywhere in the product name, e.g.
                ' "para" matches "Paracetamol 500".
                cmd.Parameters.AddWithValue("SearchKeyword", "%" & SearchKeyword & "%")
                ' All four parameters are added on every run, whichever of the eight query texts
                ' was chosen.
                cmd.Parameters.AddWithValue("GroupId", Me.SearchGroup)
                cmd.Parameters.AddWithValue("BrandId", Me.SearchBrand)

                Using sda As New SqlCeDataAdapter(cmd)
                    dtDataLoad = New DataTable()
                    sda.Fill(dtDataLoad)
                End Using
            End Using
        End Using

        ' Keeps distinct rows over the four columns, so a serial that shows up more than once with
        ' the same product and expiry gives one batch row.
        dtDataLoad = dtDataLoad.DefaultView.ToTable(True, "SerialNo", "ProductId", "ExpiryDate", "ProductName")

        dtDataLoad.Columns.Add("TimeLeft", GetType(String))
        dtDataLoad.Columns.Add("Balance", GetType(Decimal))

        Dim StockBalance As Decimal = 0
        Dim Counter10 = 0
        Try
            For Each dr As DataRow In dtDataLoad.Rows
                ' The balance is looked up per batch, keyed by product id, expiry date and serial
                ' number.
                StockBalance = BillingData.GetSerialStockBalance(dr.Item("ProductId").ToString, CDate(dr.Item("ExpiryDate")), dr.Item("SerialNo").ToString)

                dtDataLoad.Rows(Counter10).Item("Balance") = AppUtilities.FormatAmount(StockBalance)

                ' Days from today to expiry; a batch expiring ten days from today gets 10. The
                ' query drops past expiries, so the value is never negative.
                dtDataLoad.Rows(Counter10).Item("TimeLeft") = DateDiff(DateInterval.Day, Now.Date, CDate(dr.Item("ExpiryDate")))

                Counter10 += 1
            Next
        Catch ex As Exception
            ' Rethrown as is, so the failure reaches RunWorkerCompleted through e.Error.
            Throw
        End Try

        Counter10 = 0

        ' Drops batches with nothing left in stock, so products whose batches are all used up do
        ' not appear at all.
        AppUtilities.DeleteFilteredRows(dtDataLoad, "Balance <= 0")

        Dim count As Integer = 1
        Dim totalbatches As Decimal = 0
        Dim expdate As String = String.Empty
        Dim batchno As String = String.Empty
        Dim balance As String = String.Empty
        Dim timeleft As String = String.Empty

        ' Counts down the remaining rows so the total for the last product is written after its
        ' final batch row.
        Dim unreadProduct As Integer = dtDataLoad.Rows.Count

        For Each dr As DataRow In dtDataLoad.Rows
            expdate = String.Empty
            batchno = String.Empty
            balance = String.Empty
            timeleft = String.Empty

            ' A product is new when dt has no row whose ItemName matches its name. Only header and
            ' TOTAL rows carry ItemName, and single quotes are doubled for the filter expression.
            ' Because rows arrive sorted by name, this branch runs once per product.
            If dt.Rows.IndexOf(dt.Select(String.Format("ItemName = '{0}'", dr.Item("ProductName").ToString().Replace("'", "''"))).FirstOrDefault()) < 0 Then

                ' Except for the first product, a new header first closes off the previous product
                ' with a bold TOTAL row and resets the running sum. Example: product A with
                ' batches of 5 and 3, then product B with 2, gives rows 1 A, batch 5, batch 3,
                ' TOTAL 8, 2 B, batch 2, TOTAL 2.
                If count <> 1 Then
                    dt.Rows.Add(String.Empty, "TOTAL", String.Empty, AppUtilities.FormatAmount(totalbatches), String.Empty, True, dr.Item("ProductName"))
                    totalbatches = 0
                End If

                ' The header row carries the running serial number; SNo is what the cell formatter
                ' uses to tell header rows from others.
                dt.Rows.Add(count, dr.Item("ProductName"), String.Empty, String.Empty, String.Empty, True, dr.Item("ProductName"))

                count += 1

                batchno = dr.Item("SerialNo").ToString
                expdate = Format(CDate(dr.Item("ExpiryDate")), "dd-MMM-yy")
                balance = dr.Item("Balance").ToString
                timeleft = dr.Item("TimeLeft").ToString

                ' The item total is summed from the decimal Balance value.
                totalbatches = totalbatches + CDec(dr.Item("Balance"))

                ' Batch rows have an empty SNo and ItemName and isBold False, so they are not
                ' mistaken for headers by the lookup above or styled as totals.
                dt.Rows.Add(String.Empty, dr.Item("SerialNo").ToString, expdate, balance, timeleft, False, String.Empty)

                unreadProduct = unreadProduct - 1

                ' Handles a last product that has only one batch, which never reaches the other
                ' branch.
                If unreadProduct = 0 Then
                    dt.Rows.Add(String.Empty, "TOTAL", String.Empty, AppUtilities.FormatAmount(totalbatches), String.Empty, True, dr.Item("ProductName"))
                End If
            Else
                batchno = dr.Item("SerialNo").ToString
                expdate = Format(CDate(dr.Item("ExpiryDate")), "dd-MMM-yy")
                balance = dr.Item("Balance").ToString
                timeleft = dr.Item("TimeLeft").ToString

                ' The running sum uses the numeric Balance value, not its formatted text.
                totalbatches = totalbatches + CDec(dr.Item("Balance"))

                dt.Rows.Add(String.Empty, dr.Item("SerialNo").ToString, expdate, balance, timeleft, False, String.Empty)

                unreadProduct = unreadProduct - 1

                ' After the very last batch of the last product, this writes that product's TOTAL
                ' row, which no following header would add.
                If unreadProduct = 0 Then
                    dt.Rows.Add(String.Empty, "TOTAL", String.Empty, AppUtilities.FormatAmount(totalbatches), String.Empty, True, dr.Item("ProductName"))
                End If
            End If
        Next

    End Sub

    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' The form's close was cancelled while the worker ran; closing now succeeds because the
        ' worker is no longer busy.
        If CloseForm = True Then
            Me.Close()
            CloseForm = False
            Exit Sub
        Else
            LoadingImage.Visible = False
            ' On a failed load the report table is emptied, so print and export report that there
            ' is no data rather than using older results.
            If e.Error IsNot Nothing Then
                dtAvailableBatchSummary.Clear()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Copies dt into the report table before binding, so exports always match what the
            ' grid shows.
            PrepareDatatableForReport()
            If dt.Rows.Count > 0 Then
                NoRecordsImage.Visible = False
                BatchGrid.Visible = True
            Else
                NoRecordsImage.Visible = True
                BatchGrid.Visible = False
                ' An empty result is also recorded as the form's DialogResult.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If

        ' Runs for empty results too, so the grid is bound to the new, empty dt.
        BatchGrid.RowTemplate.Height = 30
        BatchGrid.DataSource = dt

        BatchGrid.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles BatchGrid.CellFormatting
        ' Bounds check against dt, with rows read through its default view, which assumes the grid
        ' row order matches that view.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1 Then
            Dim rowView As DataRowView = dt.DefaultView(e.RowIndex)
            ' Rows with a serial number are product headers, shaded and bold. Rows without one are
            ' batch rows, plain white, or TOTAL rows, which are bold with Particulars and Stock in
            ' red.
            If Not rowView("SNo") = String.Empty Then
                BatchGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = SystemColors.InactiveCaption
                If CBool(rowView("isBold")) Then
                    BatchGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                End If
            Else
                BatchGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                If CBool(rowView("isBold")) Then
                    BatchGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    BatchGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                    BatchGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        LoadBatches()
    End Sub

    Private Sub PrepareDatatableForReport()
        Dim Col1 As String = String.Empty
        Dim Col2 As String = String.Empty
        Dim Col3 As String = String.Empty
        Dim Col4 As String = String.Empty
        Dim Col5 As String = String.Empty

        dtAvailableBatchSummary.Clear()

        ' Flattens dt into five string columns for report DataSet2 and the Excel sheet, dropping
        ' isBold and ItemName; batch and total rows keep an empty Col1.
        For Each dr As DataRow In dt.DefaultView.ToTable().Rows
            Col1 = dr.Item("SNo").ToString
            Col2 = dr.Item("Particulars").ToString
            Col3 = dr.Item("ExpiryDate").ToString
            Col4 = dr.Item("Stock").ToString
            Col5 = dr.Item("TimeLeft").ToString
            dtAvailableBatchSummary.Rows.Add(Col1, Col2, Col3, Col4, Col5)
        Next
    End Sub

    ''' <summary>
    ''' Clears all filters and searches again through the search button, so the busy check in
    ''' LoadBatches still applies.
    ''' </summary>
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        KeywordTextBox.Text = ""
        GroupComboBox.Text = ""
        BrandComboBox.Text = ""

        SearchButton.PerformClick()
    End Sub

    Private Sub frmreportavailablebatchno_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub frmreportavailablebatchno_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing during a load is cancelled and the form disabled. RunWorkerCompleted sees
        ' CloseForm and closes the form once the worker finishes.
        If LoadWorker.IsBusy Then
            CloseForm = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub txtkeyword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown

        'Check weather the enter button is pressed

        If (e.KeyCode = Keys.Enter) Then

            ' Enter in the keyword box runs the same search as the button.
            SearchButton.PerformClick()

            e.Handled = True

        End If

    End Sub

    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfExportButton.Click
        ' In the Lite Edition set by the Shown handler, the button does nothing; only a tooltip
        ' explains why.
        If LiteEdition = False Then
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("EXPORT")
        End If
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If LiteEdition = False Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("PRINT")
        End If
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If LiteEdition = False Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("EMAIL")
        End If
    End Sub
    ''' <summary>
    ''' Builds the local report from the header data and the batch summary, then passes it with the
    ''' action name to the shared report handler. The handler's result string is turned into a
    ''' message box; for PRINT and EMAIL, success shows nothing, and unknown results are ignored.
    ''' </summary>
    Private Sub GenerateReport(ByVal OutputAction As String)
        If dtAvailableBatchSummary.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        dtEnterprise = BillingData.GetHeaderPrintData("")

        Dim rv As New LocalReport()
        Try
            'Data prepare for report through data source
            rv.DataSources.Add(New ReportDataSource("DataSet1", dtEnterprise))
            rv.DataSources.Add(New ReportDataSource("DataSet2", dtAvailableBatchSummary))

            'Select the template for rdlc
            rv.ReportEmbeddedResource = "ZalvoVia.rptitemwisebatchsummary.rdlc"

            'Creating Parameters for Report
            Dim pc As New ReportParameter("documentTitle", "ITEMWISE AVAILABLE BATCHES")
            Dim prm() As ReportParameter = {pc}
            rv.SetParameters(prm)

            Dim pdfFolderPath As String = String.Empty
            pdfFolderPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
            ' The temp folder is deleted and recreated on every run, so only this run's PDF is in
            ' it.
            If Not (Directory.Exists(pdfFolderPath)) Then
                Directory.CreateDirectory(pdfFolderPath)
            Else
                Directory.Delete(pdfFolderPath, True)
                Directory.CreateDirectory(pdfFolderPath)
            End If

            Dim ReportFileName As String = "Itemwise_Available_Batches.pdf"
            PDFFilePath = pdfFolderPath & "\" & ReportFileName
            Dim rptPreparation As String = InvoicePrinter2.HandleReportAction(OutputAction, pdfFolderPath, ReportFileName, PDFFilePath, rv, "", "")
            ' The report is disposed here on success and in the Catch block on failure.
            rv.Dispose()
            Me.Cursor = Cursors.Default
            Select Case rptPreparation
                Case "SUCCESS"
                    ' Only an export gets a success message, since printing and emailing give
                    ' their own visible result.
                    If OutputAction = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "FILE IN USE"
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            rv.Dispose()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelExportButton.Click
        If LiteEdition = False Then
            ' Checked before the confirmation, so an empty result never asks the user anything.
            If dtAvailableBatchSummary.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Dim exp As ExcelPackage = New ExcelPackage()
            Try
                'Create New Worksheet
                Dim ws As ExcelWorksheet
                'Worksheet Name
                ws = exp.Workbook.Worksheets.Add("Itemwise Available Batches")
                ' With the header flag set, row 1 gets the column names Col1 to Col5, which the
                ' header cells below then overwrite with readable titles.
                ws.Cells("A1").LoadFromDataTable(dtAvailableBatchSummary, True)
                ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                'Populate Column Widths to fit excel printout
                ws.Column(1).Width = 10
                ws.Column(2).Width = 40
                ws.Column(3).Width = 20
                ws.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                ws.Column(4).Width = 20
                ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                ws.Column(5).Width = 20
                ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                'Set Headers in Excel Document
                ws.Cells("A1").Value = "S.No."
                ws.Cells("B1").Value = "Particulars"
                ws.Cells("C1").Value = "Expiry Date"
                ws.Cells("D1").Value = "Available Stock"
                ws.Cells("E1").Value = "Time Left (days)"

                ' A1:XFD1 covers the whole first row, XFD being the last column of an xlsx sheet,
                ' so the header styling spans every column.
                Dim allcolumns As ExcelRange = ws.Cells("A1:XFD1")
                allcolumns.Style.Font.Bold = True
                allcolumns.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                allcolumns.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                allcolumns.Style.Fill.PatternType = ExcelFillStyle.Solid
                allcolumns.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

                Dim sfd As New SaveFileDialog
                sfd.FileName = "Itemwise_Available_Batches"
                sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                sfd.FilterIndex = 1
                If sfd.ShowDialog() = DialogResult.OK Then
                    ' File.Create opens a handle that is closed before WriteAllBytes, which
                    ' creates or overwrites the file with the workbook bytes.
                    Dim fs As FileStream = File.Create(sfd.FileName)
                    fs.Close()
                    File.WriteAllBytes(sfd.FileName, exp.GetAsByteArray())
                    fs.Dispose()
                    Me.Cursor = Cursors.Default
                    ' Opens the saved workbook with the program associated with .xlsx files.
                    Process.Start(sfd.FileName)
                End If
                Me.Cursor = Cursors.Default
                allcolumns.Dispose()
                ws.Dispose()
                exp.Dispose()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                exp.Dispose()
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Runs after Load, so the first search has already started when Lite Edition is decided.
    ''' </summary>
    Private Sub frmreportavailablebatchno_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Hide Export and Print Options in Light Edition
        If AccessControl.IsAdminMode = True AndAlso (AccessControl.IsRoleValid("report.export") = False) Then
            Me.BatchGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            Me.BatchGrid.MultiSelect = False
            Me.BatchGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            Me.LiteEdition = True
            Me.HintToolTip.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")
            Me.HintToolTip.SetToolTip(PdfExportButton, "This feature is not available in the Lite Edition.")
            Me.HintToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            Me.HintToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
        End If
    End Sub
End Class
