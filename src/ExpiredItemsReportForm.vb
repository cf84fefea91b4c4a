' Lists batches whose expiry date has passed and that still hold stock, and lets the user print,
' email or export them as PDF or Excel. On load the form checks the user's view right, builds the
' report table's columns and starts a BackgroundWorker. The worker queries expired batches, looks
' up each batch's balance, product name and rack, and drops rows without positive stock. It then
' fills two tables: stockTable, which the grid shows once the worker completes, and reportTable, a
' string copy that the print, PDF and Excel paths read. A close requested mid-load is deferred
' until the worker finishes.
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports Microsoft.Reporting.WinForms

Public Class ExpiredItemsReportForm
    Dim connectionString As String = BillingData.GetConnectionString()
    Dim connection As SqlCeConnection = New SqlCeConnection(connectionString)
    Dim stockTable As New DataTable
    ''' <summary>
    ''' Set by FormClosing while the worker runs, so RunWorkerCompleted closes the form instead of
    ''' binding the grid.
    ''' </summary>
    Dim closeRequested As Boolean = False
    Dim reportTable As New DataTable
    ''' <summary>
    ''' Set on Shown when export rights are missing; the four export and print handlers then do
    ''' nothing.
    ''' </summary>
    Dim exportDisabled As Boolean = False
    Dim headerTable As New DataTable
    Dim pdfFilePath As String = String.Empty

    Private Sub frmreportexpireditems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' A denied user gets a warning, and the form closes before any columns are built or
        ' loading starts.
        If UserRights.IsAllowed("expired_item_batchwise_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        DataGridView1.AutoGenerateColumns = False
        ImageLoading.Visible = False
        ImageNoRecords.Visible = True
        DataGridView1.Visible = False
        PrepareDatatable()
        StartBackgroundLoad()
    End Sub

    ''' <summary>
    ''' Must run exactly once per form, before the worker starts; adding a column name that already
    ''' exists throws. DoWork adds its values by position, so the order of these five columns
    ''' decides what lands where in the report.
    ''' </summary>
    Private Sub PrepareDatatable()
        reportTable.Columns.Add("Serial", GetType(String))
        reportTable.Columns.Add("ItemName", GetType(String))
        reportTable.Columns.Add("ItemCode", GetType(String))
        reportTable.Columns.Add("Unit", GetType(String))
        reportTable.Columns.Add("SalePrice", GetType(String))
    End Sub

    Public Sub StartBackgroundLoad()
        ' Only one load may run at a time; a second request while busy is refused with a message
        ' rather than queued.
        If BackgroundLoadGrid.IsBusy <> True Then
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread and opens its own connection. It writes both stockTable and
    ''' reportTable, which the UI thread reads only after completion.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Using conn As SqlCeConnection = New SqlCeConnection(connectionString)
            Using cmd As SqlCeCommand = New SqlCeCommand("Select Distinct SerialNo, ProductId, ExpiryDate from StockSerials where ExpiryDate < @CurrentDate and Deleted = 0 and (AccountType = 'PURCHASE' OR AccountType = 'STOCK ADJUSTMENT CREDIT') Order By ExpiryDate Desc", conn)
                ' Now includes the time of day, so a batch dated today counts as expired only if
                ' its stored time is earlier than the current moment.
                cmd.Parameters.AddWithValue("CurrentDate", Now)
                Using adapter As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
                    stockTable = New DataTable
                    adapter.Fill(stockTable)
                End Using
            End Using
        End Using
        ' The three lookup columns are added after Fill, so every row starts with them empty.
        stockTable.Columns.Add("ProductName", GetType(String))
        stockTable.Columns.Add("Balance", GetType(Decimal))
        stockTable.Columns.Add("Location", GetType(String))
        Dim balance As Decimal = 0.0
        Dim rowIndex As Integer = 0
        Try
            For Each row As DataRow In stockTable.Rows
                ' For Each and rowIndex advance together, so rowIndex always points at the row
                ' being read.
                balance = BillingData.GetSerialStockBalance(row("ProductId").ToString(), row("ExpiryDate"), row("SerialNo").ToString())
                stockTable.Rows(rowIndex).Item("Balance") = AppUtilities.FormatAmount(balance)
                stockTable.Rows(rowIndex).Item("ProductName") = BillingData.GetProductNameById(row("ProductId").ToString())
                stockTable.Rows(rowIndex).Item("Location") = BillingData.GetProductLocationRack(row("ProductId").ToString())
                rowIndex = rowIndex + 1
            Next
        Catch ex As Exception

        End Try
        rowIndex = 0
        ' Rows whose balance is zero or negative are filtered out here, so the report lists only
        ' expired batches that still hold stock.
        AppUtilities.DeleteFilteredRows(stockTable, "Balance <= 0")
        stockTable.DefaultView.Sort = "ExpiryDate DESC"
        ' ToTable copies only the rows visible in the default view, in expiry order with the
        ' latest first, and stockTable now refers to that new table.
        stockTable = stockTable.DefaultView.ToTable()
        Dim serialText As String = String.Empty
        Dim itemName As String = String.Empty
        Dim batchNo As String = String.Empty
        Dim expiryText As String = String.Empty
        Dim balanceText As String = String.Empty
        Dim location As String = String.Empty
        ' Clearing makes a repeated load replace the earlier rows instead of appending to them.
        reportTable.Clear()
        Dim serialNumber As Integer = 1
        For Each dataRow As DataRow In stockTable.Rows
            ' The Integer counter is turned into its string form, so the third row gets "3" in the
            ' first column.
            serialText = serialNumber
            itemName = dataRow("ProductName").ToString()
            batchNo = dataRow("SerialNo").ToString()
            balanceText = dataRow("Balance").ToString()
            ' The expiry value is parsed back into a date and written with day, month and
            ' four-digit year separated by hyphens.
            expiryText = Date.Parse(dataRow("ExpiryDate")).ToString("dd-MM-yyyy")
            location = dataRow("Location").ToString()
            If location <> String.Empty Then
                ' A product named Syrup on rack R2 becomes "Syrup(L/R: R2)"; a product without a
                ' rack keeps its plain name.
                itemName = itemName + "(L/R: " + location + ")"
            End If

            ' The values go in by position: serial, item name, batch, expiry and balance fill the
            ' columns declared in PrepareDatatable.
            reportTable.Rows.Add(serialText, itemName, batchNo, expiryText, balanceText)
            serialNumber = serialNumber + 1
        Next
    End Sub

    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        ' A close that was put off while loading is carried out now. The worker is no longer busy,
        ' so FormClosing lets it through.
        If closeRequested = True Then
            Me.Close()
            closeRequested = False
        Else
            ImageLoading.Visible = False
            ' An empty result shows the no-records image in place of the grid, but the grid is
            ' still bound below.
            If stockTable.Select("", "", DataViewRowState.CurrentRows).Count() <= 0 Then
                ImageNoRecords.Visible = True
                DataGridView1.Visible = False
            Else
                ImageNoRecords.Visible = False
                DataGridView1.Visible = True
            End If
            DataGridView1.RowTemplate.Height = 35
            ' The grid binds stockTable, while print and export read reportTable; both tables hold
            ' the same rows in the same order.
            DataGridView1.DataSource = stockTable
            DataGridView1.ClearSelection()
        End If
    End Sub

    Private Sub frmreportexpireditems_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is cancelled while the worker runs and the form is disabled so no further input
        ' arrives. RunWorkerCompleted closes it again once DoWork returns.
        If BackgroundLoadGrid.IsBusy = True Then
            closeRequested = True
            If (BackgroundLoadGrid.IsBusy) Then
                BackgroundLoadGrid.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Return
            End If
        End If
    End Sub

    Private Sub frmreportexpireditems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        Return
    End Sub

    Private Sub btnexportpdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnexportpdf.Click
        If exportDisabled = False Then
            Dim answer As DialogResult = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            ' Only an explicit No stops the action; the default button is No, so pressing Enter
            ' cancels.
            If answer <> Windows.Forms.DialogResult.No Then
                PrintReport("EXPORT")
            End If
        End If
    End Sub

    Private Sub btnprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnprint.Click
        If exportDisabled = False Then
            Dim answer As DialogResult = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer <> Windows.Forms.DialogResult.No Then
                PrintReport("PRINT")
            End If
        End If
    End Sub

    Private Sub btnemail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnemail.Click
        If exportDisabled = False Then
            Dim answer As DialogResult = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer <> Windows.Forms.DialogResult.No Then
                PrintReport("EMAIL")
            End If
        End If
    End Sub

    Private Sub PrintReport(ByVal action As String)
        ' Nothing is printed or exported before the worker has produced at least one row.
        If reportTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim message As String = String.Empty
        headerTable = BillingData.GetHeaderPrintData("")
        Me.Cursor = Cursors.WaitCursor
        Dim report As LocalReport = New LocalReport
        Try
            ' The embedded report expects DataSet1 for the header and DataSet2 for the item rows;
            ' renaming either breaks the binding.
            report.DataSources.Add(New ReportDataSource("DataSet1", headerTable))
            report.DataSources.Add(New ReportDataSource("DataSet2", reportTable))
            report.ReportEmbeddedResource = "ZalvoVia.rptstockexpireditems.rdlc"
            Dim tempFolder As String = String.Empty
            tempFolder = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
            ' The temp folder is deleted and created again, so each run starts empty and earlier
            ' output files there are removed.
            If Not System.IO.Directory.Exists(tempFolder) Then
                System.IO.Directory.CreateDirectory(tempFolder)
            Else
                System.IO.Directory.Delete(tempFolder, True)
                System.IO.Directory.CreateDirectory(tempFolder)
            End If
            Dim fileName As String = "Expired_Items.pdf"
            pdfFilePath = tempFolder + "\" + fileName
            Dim result As String = InvoicePrinter2.HandleReportAction(action, tempFolder, fileName, pdfFilePath, report, "", "")
            report.Dispose()
            Me.Cursor = Cursors.Default
            ' Only the PDF export shows a success message; other results produce no message beyond
            ' the INVALID case.
            If result = "SUCCESS" Then
                If action = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' The wait cursor set above is reset on both the normal and the failure path.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnexcelexport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnexcelexport.Click
        If exportDisabled = False Then
            Dim answer As DialogResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer <> Windows.Forms.DialogResult.No Then

                Try
                    Dim package As ExcelPackage = New ExcelPackage()
                    Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Expired Items")
                    ' With headers on, row 1 receives the table's column names and the data starts
                    ' at row 2. The cells below then replace those names with readable captions.
                    sheet.Cells("A1").LoadFromDataTable(reportTable, True)
                    sheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                    ' Column widths and alignment follow the column order set in PrepareDatatable,
                    ' so reordering columns there shifts this formatting.
                    sheet.Column(1).Width = 15.0
                    sheet.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    sheet.Column(2).Width = 75.0
                    sheet.Column(3).Width = 20.0
                    sheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    sheet.Column(4).Width = 15.0
                    sheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Column(5).Width = 15.0
                    sheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Cells("A1").Value = "SNo."
                    sheet.Cells("B1").Value = "Item Name"
                    sheet.Cells("C1").Value = "Batch No"
                    sheet.Cells("D1").Value = "Expiry Date"
                    sheet.Cells("E1").Value = "Available Stock"
                    With sheet.Cells("A1:E1")
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        .Style.Fill.PatternType = ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(Color.FromArgb(0, 102, 204))
                        .Style.Font.Color.SetColor(Color.White)
                    End With

                    Dim saveDialog As SaveFileDialog = New SaveFileDialog()
                    saveDialog.FileName = "Expired_Items"
                    saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    saveDialog.FilterIndex = 1
                    If saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' Create followed by Close makes an empty file, or truncates an existing
                        ' one, before the workbook bytes are written.
                        System.IO.File.Create(saveDialog.FileName).Close()
                        System.IO.File.WriteAllBytes(saveDialog.FileName, package.GetAsByteArray())
                        Me.Cursor = Cursors.Default
                        ' The saved workbook opens in whatever program is associated with its
                        ' extension.
                        Process.Start(saveDialog.FileName)
                    End If
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub frmreportexpireditems_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Limits apply only in admin mode without the report.export role. Copying from the grid is
        ' turned off and the export buttons stay visible but silent, with tooltips giving the
        ' reason.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView1.MultiSelect = False
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                exportDisabled = True
                ToolTip1.SetToolTip(_btnexcelexport, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(_btnexportpdf, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(_btnemail, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(_btnprint, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
