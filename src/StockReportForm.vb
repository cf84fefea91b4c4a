' Shows a grid of stock balances for consumable products and offers print, PDF, email and Excel
' output of the same list. Form load checks view rights and then starts LoadWorker. The worker
' queries ProductMaster, looks up each product's balance, and fills two tables: dt, which is bound
' to the grid, and dtx, a numbered eight-column string copy that feeds both the RDLC report and
' the Excel sheet. A close request that arrives while the worker is running is cancelled; the form
' is disabled, and the completed handler closes it once the load finishes. The noview flag, set on
' Shown, makes all four output buttons ignore clicks.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Data.SqlServerCe

Public Class StockReportForm

    Dim constr As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(constr)
    ''' <summary>
    ''' Holds ProductMaster rows plus a Balance column. It is replaced on every load and becomes the
    ''' grid's DataSource.
    ''' </summary>
    Dim dt As New DataTable
    Dim CloseForm As Boolean = False
    ''' <summary>
    ''' Holds string columns Col1 to Col8: serial number, product name, code and balance, then four
    ''' blanks. It is filled alongside dt and is the only source for the report and Excel output.
    ''' </summary>
    Dim dtx As New DataTable
    ''' <summary>
    ''' Set on Shown when export is not permitted; each output button handler checks it first.
    ''' </summary>
    Dim noview As Boolean = False
    Dim ds1 As New DataTable
    Dim pdffile As String = String.Empty
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' Without View rights the form closes and exits before the worker starts, so nothing is
        ' queried.
        If UserRights.IsAllowed("consumable_stock_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' With auto-generation off, the grid shows only its predefined columns, not one column per
        ' column of dt.
        StockGrid.AutoGenerateColumns = False
        ' The dtx columns must exist before DoWork adds rows. Calling this a second time would
        ' fail because the column names are already taken.
        Create_Stock_DatatableEXCEPTION()
        RefreshStockReport()
    End Sub
    Private Sub Create_Stock_DatatableEXCEPTION()
        dtx.Columns.Add("Col1", GetType(String))
        dtx.Columns.Add("Col2", GetType(String))
        dtx.Columns.Add("Col3", GetType(String))
        dtx.Columns.Add("Col4", GetType(String))
        dtx.Columns.Add("Col5", GetType(String))
        dtx.Columns.Add("Col6", GetType(String))
        dtx.Columns.Add("Col7", GetType(String))
        dtx.Columns.Add("Col8", GetType(String))
    End Sub
    Public Sub RefreshStockReport()
        ' Calling RunWorkerAsync on a busy worker throws, so a second refresh request during a
        ' load only shows a warning.
        If Me.LoadWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            StockGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and touches no controls. It only rebuilds dt and dtx, which the
    ''' completed handler then reads on the UI thread.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork
        Using sqlconn As New SqlCeConnection(constr)
            ' Selects only undeleted internal products of type Product, highest Id first. The
            ' serial numbers in dtx follow this order.
            Using cmdsel As New SqlCeCommand("Select Id, ProductName, ProductCode from ProductMaster where Type = @Type and Deleted = 0 and InternalProduct = 1 Order By Id Desc", sqlconn)
                cmdsel.Parameters.AddWithValue("Type", "Product")
                Using adpt As New System.Data.SqlServerCe.SqlCeDataAdapter(cmdsel)
                    dt = New DataTable
                    adpt.Fill(dt)
                End Using
            End Using
        End Using
        ' Balance is added after the fill, and every row gets a value from one GetItemStockBalance
        ' call per product. The formatted amount is stored back through the Decimal column.
        dt.Columns.Add("Balance", GetType(Decimal))
        Dim BalanceTotal As Decimal = 0
        ' iRow tracks the position of the For Each row so the same row can be written by index.
        Dim iRow As Integer = 0
        For Each row As DataRow In dt.Rows
            BalanceTotal = BillingData.GetItemStockBalance(row("Id").ToString())
            dt.Rows(iRow)("Balance") = AppUtilities.FormatAmount(BalanceTotal)
            iRow = iRow + 1
        Next
        iRow = 0
        Dim ProductName As String = String.Empty
        Dim ProductCode As String = String.Empty
        Dim Balance As String = String.Empty
        Dim Balance2 As String = String.Empty
        ' Cleared so that a refresh replaces the previous rows instead of appending to them.
        dtx.Clear()
        Dim i As Integer = 1
        ' The local names do not match their contents. ProductName takes the serial number,
        ' ProductCode the name, Balance the code, and Balance2 the balance. For example, the
        ' product with the highest Id becomes dtx row "1", name, code, balance, "", "", "", "".
        For Each row As DataRow In dt.Rows
            ProductName = i
            ProductCode = row("ProductName").ToString()
            Balance = row("ProductCode").ToString()
            Balance2 = row("Balance").ToString()
            dtx.Rows.Add(ProductName, ProductCode, Balance, Balance2, "", "", "", "")
            i = i + 1
        Next
    End Sub
    Private Sub BackgroundLoadGrid_ComplRun(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' CloseForm is set by FormClosing when a close arrived during the load. DoWork never reads
        ' CancellationPending, so the deferred close happens here, after the load has finished.
        If CloseForm = True Then
            Me.Close()
            CloseForm = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' A non-null e.Error means DoWork threw. Both tables are cleared so the grid and the
        ' reports show nothing half-built.
        If e.Error IsNot Nothing Then
            dt.Clear()
            dtx.Clear()
            NoRecordsImage.Visible = True
            StockGrid.Visible = False
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' An empty query result shows the no-records image in place of the grid.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            StockGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            StockGrid.Visible = True
        End If
        StockGrid.RowTemplate.Height = 35
        StockGrid.DataSource = Me.dt
        StockGrid.ClearSelection()
    End Sub
    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles StockGrid.RowPrePaint
        ' On each paint, the first cell is rewritten with the row's 1-based display position, so
        ' numbering follows the visible order. The Equals test skips the write when the value
        ' already matches.
        If (e.RowIndex >= 0) Then
            Dim Des As DataGridViewCell = StockGrid.Rows.Item(e.RowIndex).Cells(0)
            If Not Equals(Des.Value, e.RowIndex + 1) Then Des.Value = e.RowIndex + 1
        End If
    End Sub
    Private Sub DataGridView1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles StockGrid.CellFormatting
        Dim sTransactionType As String = String.Empty
        ' Reads through dt.DefaultView so the row index lines up with the sorted order shown in
        ' the grid. The bounds check skips the new-row placeholder and any index past the data.
        If (e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1) Then
            ' Every row's Balance is set in DoWork, so the value converts. A balance of -2.5
            ' colours cell 3 red; 0 or more colours it green.
            If CDec(dt.DefaultView(e.RowIndex)("Balance").ToString()) < 0 Then
                StockGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = System.Drawing.Color.Red
            Else
                StockGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = System.Drawing.Color.Green
            End If
        End If
    End Sub
    Private Sub Form_Key(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through Close, so the deferred-close logic in FormClosing still applies.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub Form_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        dt = Nothing
    End Sub
    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' While loading, the close is cancelled and the form is disabled. The completed handler
        ' performs the real close when it sees CloseForm.
        If LoadWorker.IsBusy = True Then
            CloseForm = True
            If Me.LoadWorker.IsBusy = True Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        ' When noview is set the click does nothing; the tooltips set on Shown explain why.
        If noview = False Then
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Call ShowReport("EXPORT")
        End If
    End Sub
    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If noview = False Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Call ShowReport("PRINT")
        End If
    End Sub
    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If noview = False Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Call ShowReport("EMAIL")
        End If
    End Sub
    ''' <summary>
    ''' sReportType is EXPORT, PRINT or EMAIL and is passed straight to HandleReportAction.
    ''' </summary>
    Private Sub ShowReport(sReportType As String)
        ' Checks dtx because that table, not dt, feeds the report.
        If dtx.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim ReportTitle As String = String.Empty

        ds1 = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Dim localreport As New LocalReport()

        Try
            ' The names DataSet1 and DataSet2 must match the dataset names in the embedded report
            ' definition. DataSet1 carries the header data and DataSet2 the stock rows.
            localreport.DataSources.Add(New ReportDataSource("DataSet1", ds1))
            localreport.DataSources.Add(New ReportDataSource("DataSet2", dtx))

            localreport.ReportEmbeddedResource = "ZalvoVia.rptstockconsumableitems.rdlc"

            Dim FolderPath As String = String.Empty
            FolderPath = Path.Combine(Path.GetTempPath(), "ZalvoVia")

            ' The temp subfolder is deleted and recreated on every call, so only the current PDF
            ' is in it. pdffile becomes that folder plus Consumable_Stocks.pdf.
            If Not System.IO.Directory.Exists(FolderPath) Then
                System.IO.Directory.CreateDirectory(FolderPath)
            Else
                System.IO.Directory.Delete(FolderPath, True)
                System.IO.Directory.CreateDirectory(FolderPath)
            End If
            Dim Filename As String = "Consumable_Stocks.pdf"
            pdffile = FolderPath & "\" & Filename
            Dim strReply As String = InvoicePrinter2.HandleReportAction(sReportType, FolderPath, Filename, pdffile, localreport, "", "")

            localreport.Dispose()

            Me.Cursor = Cursors.Default

            ' Only SUCCESS and INVALID get a message, and SUCCESS only for EXPORT. Any other reply
            ' shows nothing.
            Select Case strReply
                Case "SUCCESS"
                    If (sReportType = "EXPORT") Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            ' The Try path's Dispose and cursor reset are skipped when an exception occurs, so
            ' they are repeated here.
            Me.Cursor = Cursors.Default
            localreport.Dispose()

            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If noview = False Then
            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                Using excel As New ExcelPackage
                    Dim ws1 As ExcelWorksheet = excel.Workbook.Worksheets.Add("Consumable Stocks")
                    ' Loading with headers writes Col1 to Col8 into row 1 and the data from row 2.
                    ' The header cells are then overwritten with readable titles below, and E1 to
                    ' H1 are blanked.
                    ws1.Cells("A1").LoadFromDataTable(dtx, True)
                    ws1.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                    ws1.Column(1).Width = 15
                    ws1.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    ws1.Column(2).Width = 75
                    ws1.Column(3).Width = 20
                    ws1.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    ws1.Column(4).Width = 20
                    ws1.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    ws1.Cells("A1").Value = "SNo."
                    ws1.Cells("B1").Value = "Item Name"
                    ws1.Cells("C1").Value = "Item Code"
                    ws1.Cells("D1").Value = "Available Stock"
                    ws1.Cells("E1").Value = ""
                    ws1.Cells("F1").Value = ""
                    ws1.Cells("G1").Value = ""
                    ws1.Cells("H1").Value = ""
                    ' A1:XFD1 reaches the last Excel column, so the whole first row gets the
                    ' header style, not just A to H.
                    With ws1.Cells("A1:XFD1")
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        .Style.Fill.PatternType = ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    End With

                    Dim sfd As New SaveFileDialog
                    sfd.FileName = "Consumable_Stocks"
                    sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    sfd.FilterIndex = 1
                    ' Cancelling the dialog writes no file. The package is still disposed by the
                    ' Using block.
                    If sfd.ShowDialog = DialogResult.OK Then
                        ' The file is created or truncated first and then filled with the workbook
                        ' bytes. Process.Start opens it with the application associated with
                        ' .xlsx.
                        File.Create(sfd.FileName).Close()
                        File.WriteAllBytes(sfd.FileName, excel.GetAsByteArray())
                        Me.Cursor = Cursors.Default
                        Process.Start(sfd.FileName)
                    End If
                End Using
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If

    End Sub
    Private Sub frmreportmaterialstock_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' In admin mode without the report.export role, selection and clipboard copy are
        ' restricted, and noview blocks all four output buttons.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                StockGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                StockGrid.MultiSelect = False
                StockGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                noview = True
                ItemToolTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                ItemToolTip.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                ItemToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                ItemToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
