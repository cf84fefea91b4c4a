' Shows a snapshot of active recurring quotations in a grid and lets the user print, email or
' export them as PDF or Excel. On load, access checks run, two in-memory tables are given their
' columns, and a background worker fills both tables from one query. The completion handler then
' binds the grid-facing table and switches between the grid and a "no records" image. The report
' and Excel paths read the second, all-string table, and a flag set after the form is shown can
' block every output button. Closing while the worker runs is deferred until the worker completes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports Microsoft.Reporting.WinForms

Public Class ActiveRecurringReportForm

    Private DbConnectionString As String = BillingData.GetConnectionString()
    Dim SqlCeCon As SqlCeConnection = New SqlCeConnection(DbConnectionString)
    ''' <summary>
    ''' Grid-facing table. It keeps the record Id (TranId) and a typed Amount column. It is filled
    ''' in DoWork and bound in RunWorkerCompleted, so its columns must exist before the worker
    ''' starts.
    ''' </summary>
    Friend _reportTable As New System.Data.DataTable
    ''' <summary>
    ''' Set only when the user tries to close the form while the worker is busy. It tells the
    ''' completion handler to close the form instead of binding the grid.
    ''' </summary>
    Private IsCancelling As Boolean = False
    ''' <summary>
    ''' Print/export copy of the same rows. It has eight string columns (Col1..Col8) in the order
    ''' SNo, customer, contact, frequency, repeat, next invoice, expiry, amount. Both the RDLC
    ''' report and the Excel sheet read this table.
    ''' </summary>
    Dim DataTableRptActiveInv As New System.Data.DataTable
    ''' <summary>
    ''' Set in the Shown handler when exporting is not permitted. Each of the four output button
    ''' handlers checks it first and returns silently.
    ''' </summary>
    Private BlockAll As Boolean = False
    Dim DtReportHeader As New System.Data.DataTable
    ''' <summary>
    ''' Full path of the last generated PDF in the temp folder, rebuilt on every print, export or
    ''' email.
    ''' </summary>
    Private PDFFilePath As String = String.Empty

    Private Sub ActiveRecurringReportForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The role check runs only in admin mode. A failed "recurring.invoice" role closes the
        ' form before the view-right check is reached.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("recurring.invoice") = False Then
                Me.Close()
                MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If UserRights.IsAllowed("active_recurring_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ' Both tables need their columns before LoadRecurringInvoices starts the worker, because
        ' DoWork adds rows by position.
        CreateDataTable_active_recurring()
        Createdatatable_printexport()

        ' With auto-generation off, only columns already defined on the grid are displayed. Extra
        ' table columns such as TranId stay hidden unless the grid defines them.
        RecurringGrid.AutoGenerateColumns = False

        ' Initial state is the "no records" image. LoadRecurringInvoices swaps it for the loading
        ' image while the worker runs.
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        RecurringGrid.Visible = False

        RecurringGroupBox.Text = "Active reccuring invoices as on " & Format(Now, "dd-MM-yyyy")

        LoadRecurringInvoices()

    End Sub
    Private Sub CreateDataTable_active_recurring()

        _reportTable.Columns.Add("TranId", GetType(Integer))
        _reportTable.Columns.Add("SNo", GetType(Integer))
        _reportTable.Columns.Add("QuotationNo", GetType(String))
        _reportTable.Columns.Add("Customer", GetType(String))
        _reportTable.Columns.Add("ContactNo", GetType(String))
        _reportTable.Columns.Add("Frequency", GetType(String))
        _reportTable.Columns.Add("RepeatCycle", GetType(String))
        _reportTable.Columns.Add("NextInvoice", GetType(String))
        _reportTable.Columns.Add("ExpiryDate", GetType(String))
        _reportTable.Columns.Add("Amount", GetType(Decimal))

    End Sub
    Private Sub Createdatatable_printexport()

        DataTableRptActiveInv.Columns.Add("Col1", GetType(String))
        DataTableRptActiveInv.Columns.Add("Col2", GetType(String))
        DataTableRptActiveInv.Columns.Add("Col3", GetType(String))
        DataTableRptActiveInv.Columns.Add("Col4", GetType(String))
        DataTableRptActiveInv.Columns.Add("Col5", GetType(String))
        DataTableRptActiveInv.Columns.Add("Col6", GetType(String))
        DataTableRptActiveInv.Columns.Add("Col7", GetType(String))
        DataTableRptActiveInv.Columns.Add("Col8", GetType(String))

    End Sub
    ''' <summary>
    ''' Starts the background load unless one is already running. A second request while busy is
    ''' refused with a message rather than queued, so the worker never runs twice at once.
    ''' </summary>
    Public Sub LoadRecurringInvoices()

        If LoadGridWorker.IsBusy <> True Then

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False

            RecurringGrid.Visible = False

            LoadGridWorker.RunWorkerAsync()

        Else

            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It reads the matching quotations into a local table, then formats
    ''' each row into text and appends it to both report tables with a running serial number. There
    ''' is no per-row cancellation check, so a close request waits for the whole loop to finish.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadGridWorker.DoWork

        Dim DtloadData As New System.Data.DataTable
        Dim ClientName As String
        Dim MobileNo As String
        Dim DueFreq As String
        Dim DueType As String
        Dim TranDate As Date
        Dim RecExpiryDate As Date
        Dim AmmSummary As String
        Dim RepeatCycle As String
        Dim NextInvoiceText As String
        Dim ExpiryDateText As String


        Using con As New SqlCeConnection(DbConnectionString)

            ' Selects open, non-deleted recurring quotations whose expiry is either unset or on or
            ' after the parameter date. The two OR branches differ only in that expiry test.
            ' Newest Id comes first, so serial 1 is the highest Id.
            Using cmd As New SqlCeCommand("SELECT Id, QuotationNo, ClientName, MobileNo, DueFreq, DueType, RecurringDate, RecurringExpiryDate, TotalAmount, RecurringCycle from QuotationRegister where (Deleted = 0 and isClosed = @isClosed and isRecurring = @isRecurring and RecurringExpiryDate >= @RecurringExpiryDate) OR (Deleted = 0 and isClosed = @isClosed and isRecurring = @isRecurring and RecurringExpiryDate IS NULL) Order By Id Desc", con)

                ' The cutoff is tomorrow at midnight. A quotation expiring today is excluded; one
                ' expiring tomorrow or later is kept.
                cmd.Parameters.AddWithValue("RecurringExpiryDate", Now.Date.AddDays(1))
                cmd.Parameters.AddWithValue("isClosed", False)
                cmd.Parameters.AddWithValue("isRecurring", True)

                Using da As New SqlCeDataAdapter(cmd)

                    da.Fill(DtloadData)

                End Using

            End Using

        End Using


        ClientName = String.Empty
        MobileNo = String.Empty
        DueFreq = String.Empty
        DueType = String.Empty
        RepeatCycle = String.Empty
        NextInvoiceText = String.Empty
        AmmSummary = String.Empty
        ExpiryDateText = String.Empty

        Dim intCounter As Integer = 1

        ' Every text variable is reset at the top of each pass. This stops a NULL column in one
        ' row from inheriting the previous row's value.
        For Each Row1 As DataRow In DtloadData.Rows

            ClientName = String.Empty
            MobileNo = String.Empty
            DueFreq = String.Empty
            DueType = String.Empty
            RepeatCycle = String.Empty
            NextInvoiceText = String.Empty
            AmmSummary = String.Empty
            ExpiryDateText = String.Empty

            If Row1.Item("ClientName") Is DBNull.Value = False Then
                ClientName = Row1.Item("ClientName").ToString
            End If

            If Row1.Item("MobileNo") Is DBNull.Value = False Then
                MobileNo = Row1.Item("MobileNo").ToString
            End If

            If Row1.Item("RecurringCycle") Is DBNull.Value = False Then
                RepeatCycle = Row1.Item("RecurringCycle").ToString
            End If

            If Row1.Item("RecurringDate") Is DBNull.Value = False Then
                ' The date goes through its string form and back via CDate, then is written as
                ' dd-MM-yyyy under en-US. For example, a stored date of the 5th of March becomes
                ' "05-03-" followed by the year, whatever the machine culture is.
                TranDate = CDate(Row1.Item("RecurringDate").ToString())
                NextInvoiceText = TranDate.ToString("dd-MM-yyyy", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            End If

            If Row1.Item("TotalAmount") Is DBNull.Value = False Then
                AmmSummary = Row1.Item("TotalAmount").ToString
            End If

            If Row1.Item("RecurringExpiryDate") Is DBNull.Value = False Then
                RecExpiryDate = CDate(Row1.Item("RecurringExpiryDate").ToString)
                ExpiryDateText = RecExpiryDate.ToString("dd-MM-yyyy", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
            End If

            If Row1.Item("DueFreq") Is DBNull.Value = False Then
                DueFreq = Row1.Item("DueFreq").ToString
            End If

            If Row1.Item("DueType") Is DBNull.Value = False Then
                DueType = Row1.Item("DueType").ToString()
            End If

            ' Turns the raw DueFreq number into a readable phrase based on DueType. Any DueType
            ' other than the two handled values leaves DueFreq as stored.
            Select Case DueType

                ' For example, DueFreq "15" becomes "Every 15 day(s)".
                Case "After Every Days"
                    DueFreq = "Every " & DueFreq & " day(s)"

                Case "On Selected Day"

                    ' Picks an English ordinal suffix from the numeric value of DueFreq. Values 1,
                    ' 21 and 31 get "st", 2 and 22 get "nd", 3 and 23 get "rd", and everything
                    ' else gets "th". So 11, 12 and 13 correctly become "11th", "12th" and "13th
                    ' of every month".
                    Select Case Val(DueFreq)

                        Case 1
                            If Val(DueFreq) = 1 OrElse Val(DueFreq) = 21 OrElse Val(DueFreq) = 31 Then
                                DueFreq = DueFreq & "st of every month"
                            End If

                        Case 21
                            If Val(DueFreq) = 1 OrElse Val(DueFreq) = 21 OrElse Val(DueFreq) = 31 Then
                                DueFreq = DueFreq & "st of every month"
                            End If

                        Case 31
                            If Val(DueFreq) = 1 OrElse Val(DueFreq) = 21 OrElse Val(DueFreq) = 31 Then
                                DueFreq = DueFreq & "st of every month"
                            End If

                        Case 2
                            If Val(DueFreq) = 2 OrElse Val(DueFreq) = 22 Then
                                DueFreq = DueFreq & "nd of every month"
                            End If

                        Case 22
                            If Val(DueFreq) = 2 OrElse Val(DueFreq) = 22 Then
                                DueFreq = DueFreq & "nd of every month"
                            End If

                        Case 3
                            If Val(DueFreq) = 3 OrElse Val(DueFreq) = 23 Then
                                DueFreq = DueFreq & "rd of every month"
                            End If

                        Case 23
                            If Val(DueFreq) = 3 OrElse Val(DueFreq) = 23 Then
                                DueFreq = DueFreq & "rd of every month"
                            End If

                        Case Else
                            DueFreq = DueFreq & "th of every month"

                    End Select

            End Select

            ' Positional add. The argument order must match the column order from
            ' CreateDataTable_active_recurring. The amount string is converted by the table into
            ' the Decimal Amount column.
            _reportTable.Rows.Add(Row1.Item("Id"), intCounter, Row1.Item("QuotationNo").ToString, ClientName, MobileNo, DueFreq, RepeatCycle, NextInvoiceText, ExpiryDateText, AmmSummary)
            ' Same row without TranId, in the Col1..Col8 order used by the report and the Excel
            ' headers. Keep it in step with the grid row above if fields change.
            DataTableRptActiveInv.Rows.Add(intCounter, ClientName, MobileNo, DueFreq, RepeatCycle, NextInvoiceText, ExpiryDateText, AmmSummary)
            intCounter = intCounter + 1

        Next

    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. If a close was requested during loading, it closes
    ''' now, and because the worker is no longer busy, FormClosing lets the close proceed. Otherwise
    ''' it reports any worker exception generically and shows either the grid or the empty image.
    ''' </summary>
    Private Sub LoadGridWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted

        If IsCancelling Then

            Me.Close()
            IsCancelling = False
            Exit Sub

        End If

        LoadingImage.Visible = False

        If e.Error IsNot Nothing Then
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Counts current rows via Select with no filter. Any row means the grid is shown.
        If _reportTable.Select("", "", DataViewRowState.CurrentRows).Count > 0 Then

            NoRecordsImage.Visible = False
            RecurringGrid.Visible = True

        Else

            NoRecordsImage.Visible = True
            RecurringGrid.Visible = False

        End If

        RecurringGrid.RowTemplate.Height = 35
        ' Binding happens even when the table is empty, so the grid stays in sync with the table
        ' for a later reload.
        RecurringGrid.DataSource = _reportTable
        RecurringGrid.ClearSelection()

    End Sub
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            Me.Close()

            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' While the worker is busy, this cancels the close, disables the form and sets IsCancelling.
    ''' The completion handler then calls Close again once the worker has finished.
    ''' </summary>
    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If LoadGridWorker.IsBusy = True Then

            IsCancelling = True

            If LoadGridWorker.IsBusy Then

                LoadGridWorker.CancelAsync()
                e.Cancel = True

                Me.Enabled = False
            End If

        End If

    End Sub

    Private Sub btnpdfexport_Click(sender As Object, e As EventArgs) Handles ExportPdfButton.Click

        If BlockAll = True Then
            Exit Sub
        End If

        ' The default button is No. Any answer other than No proceeds, which with a Yes/No box
        ' means Yes.
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            PrintOrExportData("EXPORT")
        End If

    End Sub

    Private Sub btnprintreport_Click(sender As Object, e As EventArgs) Handles PrintButton.Click

        If BlockAll = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            PrintOrExportData("PRINT")
        End If

    End Sub

    Private Sub btnemailreport_Click(sender As Object, e As EventArgs) Handles EmailButton.Click

        If BlockAll = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            PrintOrExportData("EMAIL")
        End If

    End Sub

    ''' <summary>
    ''' Shared by print, PDF export and email. The mode string ("PRINT", "EXPORT" or "EMAIL") is
    ''' passed straight to InvoicePrinter2.HandleReportAction. It renders the embedded RDLC with the
    ''' header table and the active-invoice table, and writes the PDF into a dedicated temp
    ''' subfolder.
    ''' </summary>
    Private Sub PrintOrExportData(ByVal sPriExpEmail As String)

        ' Guards against an empty report, which also covers clicks made before the worker has
        ' added any rows.
        If DataTableRptActiveInv.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim strOrientation As String = String.Empty

        DtReportHeader = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Dim MyLocalReport As New LocalReport

        Try

            ' The names "DataSet1" and "DataSet2" must match the dataset names inside the embedded
            ' RDLC; otherwise rendering fails and lands in the Catch block.
            MyLocalReport.DataSources.Add(New ReportDataSource("DataSet1", DtReportHeader))
            MyLocalReport.DataSources.Add(New ReportDataSource("DataSet2", DataTableRptActiveInv))

            MyLocalReport.ReportEmbeddedResource = "ZalvoVia.rptactiverecurringinvoice.rdlc"

            'PDF Report Path on windows Temp path 
            Dim PDFPath As String = String.Empty
            PDFPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            ' The folder is wiped and recreated on every call, so it only ever holds the PDF from
            ' the latest action.
            If Not System.IO.Directory.Exists(PDFPath) Then

                System.IO.Directory.CreateDirectory(PDFPath)

            Else

                System.IO.Directory.Delete(PDFPath, True)
                System.IO.Directory.CreateDirectory(PDFPath)

            End If
            ' The date becomes dd_MM_yyyy, giving a name like
            ' Active_Recurring_Invoices_dd_MM_yyyy.pdf. Two runs on the same day reuse the same
            ' name.
            Dim tmpDate As String = Format(Now, "dd-MM-yyyy").Replace("-", "_")
            Dim fileName As String = "Active_Recurring_Invoices_" & tmpDate & ".pdf"

            PDFFilePath = PDFPath & "\" & fileName

            Dim result As String

            'Export PDF from ReportViewer or RDLC file
            result = InvoicePrinter2.HandleReportAction(sPriExpEmail, PDFPath, fileName, PDFFilePath, MyLocalReport, "", "")

            Me.Cursor = Cursors.Default

            ' Only a successful EXPORT shows a confirmation. Print and email succeed silently, and
            ' results other than SUCCESS or INVALID show nothing.
            If result = "SUCCESS" Then
                If sPriExpEmail = "EXPORT" Then

                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            ElseIf result = "INVALID" Then

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Catch ex As Exception

            Me.Cursor = Cursors.Default

            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            ' The LocalReport is disposed whether rendering succeeds or throws.
            MyLocalReport.Dispose()

        End Try

    End Sub


    ''' <summary>
    ''' Builds an .xlsx from the print/export table in memory, asks where to save it, writes it and
    ''' opens it with the associated program. The same BlockAll flag and empty-table check apply as
    ''' for the PDF paths.
    ''' </summary>
    Private Sub btnexceltoexport_Click(sender As Object, e As EventArgs) Handles ExcelExportButton.Click

        If BlockAll = True Then
            Exit Sub
        End If

        If DataTableRptActiveInv.Rows.Count <= 0 Then

            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

            Try

                Using Excel As New ExcelPackage

                Dim sheet As ExcelWorksheet = Excel.Workbook.Worksheets.Add("Active Recurring Invoices")

                ' Passing True writes the DataTable column names (Col1..Col8) into row 1. Those
                ' cells are overwritten with readable captions below, so data starts on row 2.
                sheet.Cells("A1").LoadFromDataTable(DataTableRptActiveInv, True)

                'Formatting
                sheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                'Set Columns Width
                sheet.Column(1).Width = 10
                sheet.Column(1).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                sheet.Column(2).Width = 40
                sheet.Column(2).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                sheet.Column(3).Width = 20
                sheet.Column(3).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                sheet.Column(4).Width = 20
                sheet.Column(4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                sheet.Column(5).Width = 20
                ' Columns 5 to 8 (repeat, next invoice, expiry, amount) are right-aligned; the
                ' first four are left-aligned.
                sheet.Column(5).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Right
                sheet.Column(6).Width = 20
                sheet.Column(6).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Right
                sheet.Column(7).Width = 20
                sheet.Column(7).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Right
                sheet.Column(8).Width = 20
                sheet.Column(8).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Right

                'Formatting Title
                sheet.Cells("A1").Value = "SNo."
                sheet.Cells("B1").Value = "Customer"
                sheet.Cells("C1").Value = "Contact No."
                sheet.Cells("D1").Value = "Frequency"
                sheet.Cells("E1").Value = "Repeat"
                sheet.Cells("F1").Value = "Next Invoice"
                sheet.Cells("G1").Value = "Expiry Date"
                sheet.Cells("H1").Value = "Amount"

                ' A1:H1 covers exactly the eight caption cells written above.
                Dim DateTitleFormat As ExcelRange = sheet.Cells("A1:H1")

                DateTitleFormat.Style.Font.Bold = True
                DateTitleFormat.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                DateTitleFormat.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                DateTitleFormat.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                DateTitleFormat.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

                'File Save
                Dim b1 As New SaveFileDialog()
                Dim tmpDate As String = Format(Now, "dd-MM-yyyy").Replace("-", "_")
                b1.FileName = "Active_Recurring_Invoices_" & tmpDate
                b1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                b1.FilterIndex = 1

                If b1.ShowDialog = DialogResult.OK Then

                    ' The file is created empty and closed first, then overwritten with the
                    ' package bytes. An existing file at that path is replaced.
                    System.IO.File.Create(b1.FileName).Close()
                    System.IO.File.WriteAllBytes(b1.FileName, Excel.GetAsByteArray)

                    Me.Cursor = Cursors.Default

                    ' Opens the saved workbook with whatever program Windows associates with the
                    ' file type.
                    Process.Start(b1.FileName)

                End If

                Me.Cursor = Cursors.Default

                End Using

            Catch ex As Exception

                Me.Cursor = Cursors.Default

                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

            Me.Cursor = Cursors.Default

        End If


    End Sub

    ''' <summary>
    ''' Runs after Load, so it applies even though the grid may still be loading. In admin mode
    ''' without the "report.export" role, it limits grid selection, turns off clipboard copying and
    ''' sets BlockAll. Each output button then returns immediately, and tooltips explain why.
    ''' </summary>
    Private Sub ActiveRecurringReportForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then

                RecurringGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                RecurringGrid.MultiSelect = False
                RecurringGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                BlockAll = True

                HelpTips.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")
                HelpTips.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
                HelpTips.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HelpTips.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")

                Exit Sub

            End If
        End If

    End Sub
End Class
