' Shows stock batches whose expiry date falls between today and a chosen number of days ahead, and
' lets the user print, email or export them as PDF or Excel. A period choice or a picked date sets
' daysleft, and RefreshReport hands the work to BackgroundLoader. Its DoWork queries StockSerials,
' adds balance, name, rack and days-left values to each row, and builds a fresh print table.
' RunWorkerCompleted runs back on the UI thread: it binds the detail table to the grid and swaps
' the print table into printdt, which every print and export path reads. A close requested during
' a load is held off until the worker finishes, through a shared abort flag.
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class NearExpiryReportForm

    Dim ConStr As String = BillingData.GetConnectionString()

    Dim NearExpiryItemsSearch As New SqlCeConnection(ConStr)

    ''' <summary>
    ''' Detail rows bound to the grid. Each DoWork run replaces this table, and CellFormatting reads
    ''' it again to colour rows.
    ''' </summary>
    Dim dtNearExpiryItemsDetails As New DataTable

    ''' <summary>
    ''' Set by FormClosing when the user closes during a load, so that RunWorkerCompleted closes the
    ''' form instead of showing results.
    ''' </summary>
    Dim AbortBackGroundLoadNearExpiryItemsDetails As Boolean = False

    ''' <summary>
    ''' Holds the rows read by the report and the Excel export. Its eight string columns are created
    ''' once on load, and it is replaced by a new table after each successful load.
    ''' </summary>
    Dim printdt As New DataTable

    ''' <summary>
    ''' Window in days used by the query. It starts at 30 to match the period selected on load.
    ''' </summary>
    Dim daysleft As Integer = 30

    ''' <summary>
    ''' Set in Shown when export rights are missing; the print, email and export buttons then return
    ''' without any message.
    ''' </summary>
    Dim accessdenied As Boolean = False

    Dim dscomp As New DataTable

    ''' <summary>
    ''' Full path of the PDF built by preparereportforprint and passed to HandleReportAction.
    ''' </summary>
    Dim pdffilename As String = String.Empty

    Private Sub NearExpiryReportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Without View rights the form closes at once, before the grid or the print table are set
        ' up.
        If UserRights.IsAllowed("near_expiry_item_report", "View") = False Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Me.Close()

            Exit Sub

        End If

        ItemsGrid.AutoGenerateColumns = False

        ' Must run before the first load, because DoWork clones printdt's columns for the rows it
        ' builds.
        prvprepareprintdatatable()

        LoadingImage.Visible = False

        NoRecordsImage.Visible = True

        ItemsGrid.Visible = False

        ' The first load uses the default window of 30 days.
        RefreshReport()

        ' The handlers are detached while the two controls are set. Otherwise these assignments
        ' would start a second load while the first still runs, hit the IsBusy check in
        ' RefreshReport and show the busy warning.
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        RemoveHandler PeriodSelect.SelectedIndexChanged, AddressOf PeriodSelect_SelectedIndexChanged


        PeriodSelect.SelectedItem = "30 days"

        FromDatePicker.Value = Now.AddDays(daysleft)

        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        AddHandler PeriodSelect.SelectedIndexChanged, AddressOf PeriodSelect_SelectedIndexChanged

    End Sub

    Private Sub FromDatePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FromDatePicker.ValueChanged

        Dim span As TimeSpan

        ' Example: a picked date 10.6 days ahead gives TotalDays 10.6, which CInt rounds to 11. A
        ' past date gives a negative count, so the query's upper bound falls before today and no
        ' rows match.
        span = (FromDatePicker.Value - Now)

        daysleft = CInt(span.TotalDays)

        ItemsGroupBox.Text = "Items expiring in next " & daysleft & " day(s)"

        RefreshReport()

    End Sub

    Private Sub PeriodSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PeriodSelect.SelectedIndexChanged

        ' Val reads the leading number of the item text, so "30 days" gives 30. Text without a
        ' leading number gives 0, which limits the query to today.
        daysleft = CInt(Val(PeriodSelect.SelectedItem))

        ItemsGroupBox.Text = "Items expiring in next " & daysleft & " day(s)"

        RefreshReport()

    End Sub

    Private Sub prvprepareprintdatatable()

        printdt.Columns.Add("Col1", GetType(String))

        printdt.Columns.Add("Col2", GetType(String))

        printdt.Columns.Add("Col3", GetType(String))

        printdt.Columns.Add("Col4", GetType(String))

        printdt.Columns.Add("Col5", GetType(String))

        printdt.Columns.Add("Col6", GetType(String))

        printdt.Columns.Add("Col7", GetType(String))

        printdt.Columns.Add("Col8", GetType(String))

    End Sub

    Public Sub RefreshReport()

        ' Only one load runs at a time; a request made during a load is refused, not queued.
        If BackgroundLoader.IsBusy Then

            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub

        End If

        LoadingImage.Visible = True

        NoRecordsImage.Visible = False

        ItemsGrid.Visible = False

        BackgroundLoader.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' This runs off the UI thread. It reads daysleft, replaces dtNearExpiryItemsDetails and builds
    ''' the print rows that RunWorkerCompleted puts into printdt.
    ''' </summary>
    Private Sub BackgroundLoader_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoader.DoWork

        ' Both bounds are inclusive and are compared with date-only values. With daysleft 30, a
        ' batch expiring today or exactly 30 days from today is included. Distinct keeps one row
        ' per serial, product and expiry date.
        Dim cmdstr = "Select Distinct SerialNo, ProductId, ExpiryDate from StockSerials where ExpiryDate >= @CurrentDate and ExpiryDate <= @ExpiryDate and Deleted = 0 and (AccountType = 'PURCHASE' OR AccountType = 'STOCK ADJUSTMENT CREDIT') Order By ExpiryDate Desc"

        Using CnStk As New SqlCeConnection(ConStr)

            Using cmdallitemstk As New SqlCeCommand(cmdstr, CnStk)

                cmdallitemstk.Parameters.AddWithValue("CurrentDate", Now.Date)

                cmdallitemstk.Parameters.AddWithValue("ExpiryDate", Now.AddDays(daysleft).Date)

                Using daallitemstk As New SqlCeDataAdapter(cmdallitemstk)

                    ' A new table is created on every run, so the table the grid currently shows
                    ' is never refilled from the worker thread.
                    dtNearExpiryItemsDetails = New DataTable

                    daallitemstk.Fill(dtNearExpiryItemsDetails)

                End Using

            End Using

        End Using

        ' These columns are added after Fill because they are computed per row below, not read
        ' from the database.
        dtNearExpiryItemsDetails.Columns.Add("TimeLeft", GetType(String))

        dtNearExpiryItemsDetails.Columns.Add("ProductName", GetType(String))

        dtNearExpiryItemsDetails.Columns.Add("Balance", GetType(Decimal))

        dtNearExpiryItemsDetails.Columns.Add("Location", GetType(String))

        Dim BalanceStk As Decimal = 0

        Dim ctr As Integer = 0

        Try

            For Each dr As DataRow In dtNearExpiryItemsDetails.Rows

                ' Each row makes a separate balance lookup, name lookup and rack lookup, so load
                ' time grows with the number of matching batches.
                BalanceStk = BillingData.GetSerialStockBalance(dr("ProductId").ToString, dr("ExpiryDate"), dr("SerialNo").ToString)

                ' ctr tracks the position of dr, because rows are visited in table order.
                dtNearExpiryItemsDetails.Rows(ctr)("Balance") = AppUtilities.FormatAmount(BalanceStk)

                dtNearExpiryItemsDetails.Rows(ctr)("ProductName") = BillingData.GetProductNameById(dr("ProductId").ToString)

                ' Whole days from today to expiry: a batch expiring in 5 days stores "5", and one
                ' expiring today stores "0".
                dtNearExpiryItemsDetails.Rows(ctr)("TimeLeft") = DateDiff(DateInterval.Day, Now.Date, dr("ExpiryDate"))

                dtNearExpiryItemsDetails.Rows(ctr)("Location") = BillingData.GetProductLocationRack(dr("ProductId").ToString)

                ctr = ctr + 1

            Next

        Catch ex As Exception

            ' Rethrowing lets BackgroundWorker pass the exception to RunWorkerCompleted as
            ' e.Error, which shows the generic error.
            Throw

        End Try

        ctr = 0

        ' Rows matching Balance <= 0 are handed to DeleteFilteredRows before sorting and
        ' numbering.
        AppUtilities.DeleteFilteredRows(dtNearExpiryItemsDetails, "Balance <= 0")

        dtNearExpiryItemsDetails.DefaultView.Sort = "ExpiryDate ASC"

        ' The query returned the latest expiry first; this sort puts the soonest first. ToTable
        ' copies the rows in view order into a new table, which becomes the grid source.
        dtNearExpiryItemsDetails = dtNearExpiryItemsDetails.DefaultView.ToTable()

        Dim C1 As String = String.Empty
        Dim C2 As String = String.Empty
        Dim C3 As String = String.Empty
        Dim C4 As String = String.Empty
        Dim C5 As String = String.Empty
        Dim C6 As String = String.Empty
        Dim C7 As String = String.Empty
        Dim SNo As Integer = 1

        ' Rows go into a clone, not into printdt itself, so the worker never changes the table
        ' that the print and export paths read. RunWorkerCompleted swaps the clone in.
        Dim newprintdt As DataTable = printdt.Clone()

        For Each dr As DataRow In dtNearExpiryItemsDetails.Rows

            C1 = SNo
            C2 = dr("ProductName").ToString
            C3 = dr("SerialNo").ToString
            Dim expdate As Date = Date.Parse(dr("ExpiryDate"))
            C4 = expdate.ToString("dd-MM-yyyy")
            C5 = dr("Balance").ToString
            C6 = dr("TimeLeft").ToString
            C7 = dr("Location").ToString

            ' Column order is serial number, name, location, batch serial, expiry date, balance,
            ' days left, then an always-empty eighth column. The Excel headers A1 to G1 follow
            ' this order.
            newprintdt.Rows.Add(C1, C2, C7, C3, C4, C5, C6, "")

            SNo = SNo + 1

        Next

        e.Result = newprintdt

    End Sub

    Private Sub BackgroundLoader_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoader.RunWorkerCompleted

        ' By now the worker has finished, so this Close is no longer cancelled by FormClosing.
        If AbortBackGroundLoadNearExpiryItemsDetails Then

            Me.Close()

            AbortBackGroundLoadNearExpiryItemsDetails = False

            Exit Sub

        End If

        LoadingImage.Visible = False

        If e.Error IsNot Nothing Then

            NoRecordsImage.Visible = True

            ItemsGrid.Visible = False

            ' Clearing printdt makes print and export report that no data is available, rather
            ' than use an earlier result.
            printdt.Clear()

            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        End If

        printdt = CType(e.Result, DataTable)

        ' With no current rows, the no-records image replaces the grid.
        If dtNearExpiryItemsDetails.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then

            NoRecordsImage.Visible = True

            ItemsGrid.Visible = False

        Else

            NoRecordsImage.Visible = False

            ItemsGrid.Visible = True

        End If

        ItemsGrid.RowTemplate.Height = 35

        ItemsGrid.DataSource = dtNearExpiryItemsDetails

        ItemsGrid.ClearSelection()

    End Sub

    Private Sub NearExpiryReportForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' The close is cancelled and the form disabled until RunWorkerCompleted sees the abort
        ' flag and closes the form itself.
        If BackgroundLoader.IsBusy Then

            AbortBackGroundLoadNearExpiryItemsDetails = True

            If BackgroundLoader.IsBusy Then

                BackgroundLoader.CancelAsync()

                e.Cancel = True

                Me.Enabled = False

            End If

        End If

    End Sub

    Private Sub NearExpiryReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Escape Then

            Me.Close()

            e.Handled = True

        End If

    End Sub

    Private Sub ItemsGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ItemsGrid.CellFormatting

        If e.RowIndex >= 0 Then

            If e.RowIndex <= dtNearExpiryItemsDetails.Rows.Count - 1 Then

                ' A grid bound to a DataTable shows its DefaultView, so reading through
                ' DefaultView matches grid row positions. Seven or fewer days left turns the fifth
                ' cell red.
                If CDec(Val(dtNearExpiryItemsDetails.DefaultView(e.RowIndex)("TimeLeft").ToString)) <= 7 Then

                    ItemsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red

                End If

            End If


        End If

    End Sub

    Private Sub PdfExportButton_Click(sender As Object, e As EventArgs) Handles PdfExportButton.Click

        If accessdenied = True Then

            Exit Sub

        End If

        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then

            Exit Sub

        End If

        preparereportforprint("EXPORT")

    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click

        If accessdenied = True Then

            Exit Sub

        End If

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then

            Exit Sub

        End If

        preparereportforprint("PRINT")

    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click

        If accessdenied = True Then

            Exit Sub

        End If

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then

            Exit Sub

        End If

        preparereportforprint("EMAIL")

    End Sub

    Private Sub preparereportforprint(action As String)

        ' printdt is empty before the first successful load, after a failed load, or when nothing
        ' is near expiry.
        If printdt.Rows.Count <= 0 Then

            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub

        End If

        Dim printaddress As String = String.Empty

        dscomp = BillingData.GetHeaderPrintData("")

        Cursor = Cursors.WaitCursor

        Dim rpt As New LocalReport

        Try

            ' Company header data and item rows are supplied under two data-source names, which
            ' the embedded report must use.
            rpt.DataSources.Add(New ReportDataSource("DataSet1", dscomp))

            rpt.DataSources.Add(New ReportDataSource("DataSet2", printdt))

            rpt.ReportEmbeddedResource = "ZalvoVia.rptstocknearexpiryitems.rdlc"

            Dim pdfdirectory As String = String.Empty

            pdfdirectory = Path.Combine(Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(pdfdirectory) Then

                Directory.CreateDirectory(pdfdirectory)

            Else

                ' An existing folder is deleted with its contents and recreated, so each action
                ' starts with only the new file in it. If deleting fails, the catch below shows
                ' the error.
                Directory.Delete(pdfdirectory, True)

                Directory.CreateDirectory(pdfdirectory)

            End If

            Dim filename As String = "Near_Expiry_Items.pdf"

            pdffilename = pdfdirectory & "\" & filename

            ' Returns a status string. Only EXPORT shows a success message, and results other than
            ' SUCCESS or INVALID show nothing.
            Dim strresult As String = InvoicePrinter2.HandleReportAction(action, pdfdirectory, filename, pdffilename, rpt, "", "")

            rpt.Dispose()

            Cursor = Cursors.Default

            If strresult = "SUCCESS" Then

                If action = "EXPORT" Then

                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            ElseIf strresult = "INVALID" Then

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Catch ex As Exception

            Cursor = Cursors.Default

            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub ExcelExportButton_Click(sender As Object, e As EventArgs) Handles ExcelExportButton.Click

        If accessdenied = True Then

            Exit Sub

        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then

            Exit Sub

        End If

        Try

            Using pck As New ExcelPackage()

            Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Near Expiry Items")

            ' Passing True writes the column names Col1 to Col8 into row 1. Cells A1 to G1 are
            ' overwritten with readable titles below.
            ws.Cells("A1").LoadFromDataTable(printdt, True)

            ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

            ws.Column(1).Width = 15

            ws.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            ws.Column(2).Width = 55

            ws.Column(3).Width = 20

            ws.Column(4).Width = 20

            ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            ws.Column(5).Width = 20

            ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            ws.Column(6).Width = 20

            ws.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            ws.Column(7).Width = 20

            ws.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            ' Titles follow the column order built in DoWork.
            ws.Cells("A1").Value = "SNo."

            ws.Cells("B1").Value = "Item Name"

            ws.Cells("C1").Value = "L/R"

            ws.Cells("D1").Value = "Batch No"

            ws.Cells("E1").Value = "Expiry Date"

            ws.Cells("F1").Value = "Available Stock"

            ws.Cells("G1").Value = "Time Left"

            With ws.Cells("A1:G1")

                .Style.Font.Bold = True

                .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

                .Style.VerticalAlignment = ExcelVerticalAlignment.Center

                .Style.Fill.PatternType = ExcelFillStyle.Solid

                .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.FromArgb(0, 102, 204))

                .Style.Font.Color.SetColor(System.Drawing.Color.White)

            End With

            Dim s As SaveFileDialog = New SaveFileDialog()

            s.FileName = "Near_Expiry_Items"

            s.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"

            s.FilterIndex = 1

            If s.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                ' The file is created and closed first; WriteAllBytes then fills it with the
                ' workbook bytes.
                File.Create(s.FileName).Close()

                File.WriteAllBytes(s.FileName, pck.GetAsByteArray())

                Cursor = Cursors.Default

                ' Opens the saved workbook with the application associated with .xlsx files.
                Process.Start(s.FileName)

            End If

            Cursor = Cursors.Default

            End Using

        Catch ex As Exception

            Cursor = Cursors.Default

            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Cursor = Cursors.Default

    End Sub

    Private Sub NearExpiryReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        'for LITE version- export to excel and pdf from search results will be disabled

        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then

            ' Applies in admin mode when the export role is not valid. The grid then allows
            ' single-cell selection with clipboard copying disabled, so results cannot be copied
            ' out.
            ItemsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect

            ItemsGrid.MultiSelect = False

            ItemsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

            ' Checked by all four output buttons, which then return silently; the tooltips give
            ' the only explanation.
            accessdenied = True

            ItemTooltip.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")

            ItemTooltip.SetToolTip(PdfExportButton, "This feature is not available in the Lite Edition.")

            ItemTooltip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")

            ItemTooltip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")

        End If

    End Sub

End Class
