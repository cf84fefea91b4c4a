' Lists sold items whose warranty ends between today and a chosen number of days ahead, and lets
' the user print, email or export that list as PDF or Excel. The period combo box or the date
' picker sets InventoryCount and calls RefreshReportData, which starts the background worker.
' DoWork queries the invoices and fills the display table field, and it returns a separate
' nine-column text table as its result. RunWorkerCompleted stores that table in dtExportData and
' binds the grid to the display table. A close requested during a load waits until the load ends,
' and users in admin mode without the export role can only view the list.
Imports System.ComponentModel
Imports System.IO
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports Microsoft.Reporting.WinForms

Public Class NearExpiryWarrantyForm
    Private ConnectionString As String = BillingData.GetConnectionString()
    Private dbConnection As New SqlCeConnection(ConnectionString)
    ''' <summary>
    ''' Display table, replaced on every load and read by RunWorkerCompleted and CellFormatting; its
    ''' row order is the grid's row order.
    ''' </summary>
    Private dtNearExpiryWarranty As New DataTable
    ''' <summary>
    ''' Set by FormClosing when a close arrives while the worker is busy, so that RunWorkerCompleted
    ''' finishes the close.
    ''' </summary>
    Private IsClosing As Boolean = False
    Private dtReportData As New DataTable
    ''' <summary>
    ''' Number of days ahead to search, read by DoWork when the query runs; the default of 30
    ''' matches the "30 days" item chosen at load.
    ''' </summary>
    Private InventoryCount As Integer = 30
    ''' <summary>
    ''' Set in the Shown handler; while True, the Excel, PDF, print and email buttons do nothing.
    ''' </summary>
    Private IsDemo As Boolean = False
    ''' <summary>
    ''' Nine text columns, Col1 to Col9, laid out in the order the report and Excel sheet expect; it
    ''' is replaced by each successful load and cleared on a failed one.
    ''' </summary>
    Private dtExportData As New DataTable
    Private ExportedFilePath As String = String.Empty

    Private Sub NearExpiryWarrantyForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If Not UserRights.IsAllowed("near_expiry_warranty_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ReportGridControl.AutoGenerateColumns = False
        ' Must run before the first load, because DoWork clones these columns to build its result.
        FormatTabFromDb()

        LoadingImageControl.Visible = False
        NoRecordsImageControl.Visible = True
        ReportGridControl.Visible = False

        ' The first load uses the default 30-day window.
        RefreshReportData()

        ' The handlers are detached so that setting the period and date below does not start a
        ' second load while the first is still running, which would only show the busy message.
        RemoveHandler FromDate.ValueChanged, AddressOf FromDate_ValueChanged
        RemoveHandler PeriodSelect.SelectedIndexChanged, AddressOf PeriodSelect_SelectedIndexChanged
        PeriodSelect.SelectedItem = "30 days"
        FromDate.Value = Now.AddDays(InventoryCount)
        AddHandler FromDate.ValueChanged, AddressOf FromDate_ValueChanged
        AddHandler PeriodSelect.SelectedIndexChanged, AddressOf PeriodSelect_SelectedIndexChanged
    End Sub

    Private Sub FromDate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FromDate.ValueChanged
        Dim TimeDifference As TimeSpan = FromDate.Value - Now
        ' CInt rounds to the nearest whole day, so a date set 30 days ahead that is now a few
        ' seconds short still gives 30. A past date gives a negative count, and the query then
        ' returns no rows.
        InventoryCount = CInt(TimeDifference.TotalDays)
        GridGroupBoxControl.Text = "Item's expiring in next " & InventoryCount & " day(s)"
        RefreshReportData()
    End Sub

    Private Sub PeriodSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PeriodSelect.SelectedIndexChanged
        ' Val reads the leading number of the item text, so "30 days" gives 30.
        InventoryCount = Val(PeriodSelect.SelectedItem)
        GridGroupBoxControl.Text = "Item's expiring in next " & InventoryCount & " day(s)"
        RefreshReportData()
    End Sub

    'To get columns in datatable
    Private Sub FormatTabFromDb()
        dtExportData.Columns.Add("Col1", GetType(String))
        dtExportData.Columns.Add("Col2", GetType(String))
        dtExportData.Columns.Add("Col3", GetType(String))
        dtExportData.Columns.Add("Col4", GetType(String))
        dtExportData.Columns.Add("Col5", GetType(String))
        dtExportData.Columns.Add("Col6", GetType(String))
        dtExportData.Columns.Add("Col7", GetType(String))
        dtExportData.Columns.Add("Col8", GetType(String))
        dtExportData.Columns.Add("Col9", GetType(String))
    End Sub

    Public Sub RefreshReportData()
        ' RunWorkerAsync throws if the worker is already running, so a second request is refused
        ' with a message instead.
        If Not LoadWorkerControl.IsBusy Then
            LoadingImageControl.Visible = True
            NoRecordsImageControl.Visible = False
            ReportGridControl.Visible = False

            'To call on background worker doWork
            LoadWorkerControl.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    'Background load
    Private Sub LoadWorkerControl_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorkerControl.DoWork
        ' Runs on the worker thread with its own connection, so no control is touched here.
        Using dbConnection As New SqlCeConnection(ConnectionString)
            ' The results include only rows where neither the invoice nor the line is deleted, and
            ' the expiry falls between today and today plus InventoryCount, both ends inclusive.
            ' The Id order is replaced by the expiry sort below.
            Using command As New SqlCeCommand("Select S.InvoiceNo, S.TranDate, S.ClientName, S.MobileNo, SP.ItemName, SP.Warranty + ' ' + SP.WarrantyType AS Warranty, SP.WarrantyExpiry " &
                                                      "from SaleInvoices S, SaleInvoiceParticulars SP " &
                                                      "where S.Id = SP.InvTranId " &
                                                      "and SP.WarrantyExpiry >= @CurrentDate " &
                                                      "and SP.WarrantyExpiry <= @ExpiryDate " &
                                                      "and SP.Deleted = 0 " &
                                                      "and S.Deleted = 0 " &
                                                      "Order By S.Id Desc", dbConnection)
                command.Parameters.AddWithValue("CurrentDate", Now.Date)
                ' Both bounds are dates with no time part. For example, with a count of 30 on the
                ' 1st of a 31-day month, lines expiring from the 1st through the 31st match.
                command.Parameters.AddWithValue("ExpiryDate", Now.AddDays(InventoryCount).Date)

                Using da As New SqlCeDataAdapter(command)
                    dtNearExpiryWarranty = New DataTable
                    da.Fill(dtNearExpiryWarranty)
                End Using
            End Using
        End Using

        ' TimeLeft is added after the fill because it is computed here rather than in SQL.
        dtNearExpiryWarranty.Columns.Add("TimeLeft", GetType(String))
        Dim rowcount As Integer = 0

        For Each dr As DataRow In dtNearExpiryWarranty.Rows
            ' DateDiff counts whole days from today, so an expiry today gives 0 and an expiry
            ' tomorrow gives 1. The index walks the rows in the same order as dr.
            dtNearExpiryWarranty.Rows(rowcount)("TimeLeft") = DateDiff(DateInterval.Day, Now.Date, CDate(dr("WarrantyExpiry")))
            rowcount = rowcount + 1
        Next

        rowcount = 0
        dtNearExpiryWarranty.DefaultView.Sort = "WarrantyExpiry ASC"
        ' ToTable makes the sorted order the table's real row order, so the grid rows, the
        ' CellFormatting indexes and the serial numbers all follow the expiry order.
        dtNearExpiryWarranty = dtNearExpiryWarranty.DefaultView.ToTable

        Dim S1, S2, S3, S4, S5, s6, s7, s8, s9 As String
        S1 = String.Empty
        S2 = String.Empty
        S3 = String.Empty
        S4 = String.Empty
        S5 = String.Empty
        s6 = String.Empty
        s7 = String.Empty
        s8 = String.Empty
        s9 = String.Empty
        ' A new table with the same columns is filled so that each reload replaces the export rows
        ' instead of adding to them.
        Dim dtNewExport As DataTable = dtExportData.Clone()
        ' Serial numbers for the export start at 1 in expiry order.
        Dim Count As Integer = 1

        For Each dr As DataRow In dtNearExpiryWarranty.Rows
            S1 = Count
            S2 = dr("InvoiceNo").ToString
            ' Dates go through text and are parsed back, then formatted as day-month-year for the
            ' report and the sheet.
            S3 = Date.Parse(CStr(dr("TranDate"))).ToString("dd-MM-yyyy")
            S4 = dr("ClientName").ToString
            S5 = dr("MobileNo").ToString
            s6 = dr("ItemName").ToString
            s7 = dr("Warranty").ToString
            s8 = Date.Parse(CStr(dr("WarrantyExpiry"))).ToString("dd-MM-yyyy")
            s9 = dr("TimeLeft").ToString

            dtNewExport.Rows.Add(S1, S2, S3, S4, S5, s6, s7, s8, s9)
            Count = Count + 1
        Next

        ' The export table reaches RunWorkerCompleted on the UI thread through e.Result, and the
        ' display table reaches it through the field.
        e.Result = dtNewExport
    End Sub

    Private Sub LoadWorkerControl_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorkerControl.RunWorkerCompleted
        ' A close was deferred while this load ran. The worker is now idle, so FormClosing lets
        ' this Close go through.
        If IsClosing = True Then
            Me.Close()
            IsClosing = False
            Exit Sub
        End If

        LoadingImageControl.Visible = False

        ' On a failed load the export rows are cleared, so GenerateReport finds no data and
        ' reports that instead of printing stale results.
        If e.Error IsNot Nothing Then
            dtExportData.Clear()
            NoRecordsImageControl.Visible = True
            ReportGridControl.Visible = False
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        dtExportData = CType(e.Result, DataTable)

        ' An empty filter selects every current row, so this is a plain row count.
        If dtNearExpiryWarranty.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then
            NoRecordsImageControl.Visible = True
            ReportGridControl.Visible = False
        Else
            NoRecordsImageControl.Visible = False
            ReportGridControl.Visible = True
        End If

        'To set the height of datagridview rows 
        ReportGridControl.RowTemplate.Height = 35
        ReportGridControl.DataSource = dtNearExpiryWarranty

        ReportGridControl.ClearSelection()
    End Sub

    Private Sub NearExpiryWarrantyForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled while a load runs, and the form is disabled until it ends. DoWork
        ' does not check CancellationPending, so the load runs to completion and
        ' RunWorkerCompleted then closes the form.
        If LoadWorkerControl.IsBusy = True Then
            IsClosing = True
            If LoadWorkerControl.IsBusy Then
                LoadWorkerControl.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub NearExpiryWarrantyForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and that close still passes through the deferred-close check
        ' above.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub ReportGridControl_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles ReportGridControl.CellFormatting
        ' The index is checked against the display table, because the grid can ask for rows the
        ' table does not hold.
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= dtNearExpiryWarranty.Rows.Count - 1) Then
            ' Lines with seven days or fewer left get red text in the eighth grid column. For
            ' example, a TimeLeft of "5" turns red and "12" does not.
            If CDec(Val(dtNearExpiryWarranty.DefaultView.Item(e.RowIndex)("TimeLeft").ToString)) <= 7 Then
                ReportGridControl.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Red
            End If
        End If
    End Sub

    Private Sub ExportinPDF(ByVal sender As Object, ByVal e As EventArgs) Handles PdfExportButtonControl.Click
        If IsDemo = False Then
            ' No is the default button, so pressing Enter does not export.
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("EXPORT")
        End If
    End Sub

    Private Sub PrintReport(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButtonControl.Click
        If IsDemo = False Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("PRINT")
        End If
    End Sub

    Private Sub SendEmail(ByVal sender As Object, ByVal e As EventArgs) Handles EmailButtonControl.Click
        If IsDemo = False Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("EMAIL")
        End If
    End Sub

    Private Sub GenerateReport(ByVal Mode As String)
        ' The report is built from dtExportData, so an empty or failed load stops here.
        If dtExportData.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        dtReportData = BillingData.GetHeaderPrintData("")
        Cursor = Cursors.WaitCursor

        Dim lr As LocalReport = New LocalReport()

        Try
            ' DataSet1 carries the header rows and DataSet2 the nine export columns; the embedded
            ' report definition uses these names.
            lr.DataSources.Add(New ReportDataSource("DataSet1", dtReportData))
            lr.DataSources.Add(New ReportDataSource("DataSet2", dtExportData))
            lr.ReportEmbeddedResource = "ZalvoVia.rptstocknearexpirywarranty.rdlc"

            Dim FlPath As String = String.Empty
            ' The temp subfolder is deleted and recreated on every run, so it only ever holds the
            ' latest file.
            FlPath = Path.Combine(Path.GetTempPath, "ZalvoVia")
            If Directory.Exists(FlPath) = False Then
                Directory.CreateDirectory(FlPath)
            Else
                Directory.Delete(FlPath, True)
                Directory.CreateDirectory(FlPath)
            End If

            Dim FlName = "Near_Expiry_Warranty.pdf"
            ExportedFilePath = FlPath & "\" & FlName

            ' HandleReportAction does the work for the given mode with the prepared file path.
            ' Only "SUCCESS" and "INVALID" are acted on, and a successful export is the only case
            ' that shows a message.
            Dim RtnStr As String = InvoicePrinter2.HandleReportAction(Mode, FlPath, FlName, ExportedFilePath, lr, "", "")
            lr.Dispose()

            Cursor = Cursors.Default

            If RtnStr = "SUCCESS" Then
                If Mode = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf RtnStr = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' The report is disposed here too, because an exception skips the Dispose in the Try
            ' block.
            lr.Dispose()
            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ExportinExcel(ByVal sender As Object, ByVal e As EventArgs) Handles ExcelExportButtonControl.Click
        If IsDemo = False Then
            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            Try
                Using pck As ExcelPackage = New ExcelPackage()
                Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Near Expiry Warranty")
                ' The header row first gets the column names Col1 to Col9, which are overwritten
                ' with readable captions below.
                ws.Cells("A1").LoadFromDataTable(dtExportData, True)
                ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                ws.Column(1).Width = 10
                ws.Column(1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                ws.Column(2).Width = 15
                ws.Column(3).Width = 15
                ws.Column(4).Width = 25
                ws.Column(5).Width = 15
                ws.Column(6).Width = 25
                ws.Column(7).Width = 15
                ws.Column(8).Width = 15

                ws.Cells("A1").Value = "SNo."
                ws.Cells("B1").Value = "Invoice No."
                ws.Cells("C1").Value = "Invoice Date"
                ws.Cells("D1").Value = "Customer Name"
                ws.Cells("E1").Value = "Contact No."
                ws.Cells("F1").Value = "Item Name"
                ws.Cells("G1").Value = "Warranty"
                ws.Cells("H1").Value = "Expiry Date"
                ws.Cells("I1").Value = "Time Left (days)"

                With ws.Cells("A1:I1")
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With

                Dim FileSave As New SaveFileDialog() With {
                    .FileName = "Near_Expiry_Warranty",
                    .Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*",
                    .FilterIndex = 1
                }

                If FileSave.ShowDialog() = DialogResult.OK Then
                    ' The chosen file is created or emptied before the workbook bytes are written
                    ' over it.
                    File.Create(FileSave.FileName).Close()
                    File.WriteAllBytes(FileSave.FileName, pck.GetAsByteArray)
                    Cursor = Cursors.Default
                    ' The saved workbook opens in whatever program Windows links to .xlsx files.
                    Process.Start(FileSave.FileName)
                End If
                End Using

                Cursor = Cursors.Default
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub NearExpiryWarrantyForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        'If Demo Add Tooltip
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ReportGridControl.SelectionMode = DataGridViewSelectionMode.CellSelect
            ReportGridControl.MultiSelect = False
            ReportGridControl.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            IsDemo = True

            ToolTipProviderControl.SetToolTip(ExcelExportButtonControl, "This feature is not available in the Lite Edition.")
            ToolTipProviderControl.SetToolTip(PdfExportButtonControl, "This feature is not available in the Lite Edition.")
            ToolTipProviderControl.SetToolTip(EmailButtonControl, "This feature is not available in the Lite Edition.")
            ToolTipProviderControl.SetToolTip(PrintButtonControl, "This feature is not available in the Lite Edition.")
        End If
    End Sub
End Class
