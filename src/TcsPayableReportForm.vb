' Shows TCS collected on sales for a chosen date range and optional keyword, in a sortable grid
' with totals, and sends the result to a PDF report (print, email or file) or an Excel workbook.
' StartSearch copies the date pickers and keyword into fields and starts SearchWorker. DoWork
' queries TCSRegister into dts and nets each sale against linked credit notes, debit notes and
' sale returns. RunWorkerCompleted binds dts to the grid and fills the totals. The export paths
' read dtre, a string copy of dts in the grid's current order, which UpdateNewDataToReportView
' rebuilds only while FormLoadState is set, that is after a search or a sort.
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Globalization
Imports System.ComponentModel
Imports System.IO

Partial Public Class TcsPayableReportForm

    ''' <summary>
    ''' Connection string read once per form; DoWork opens its own short-lived connections from it
    ''' on the worker thread.
    ''' </summary>
    Private Conn As String = BillingData.GetConnectionString()
    Private MyConn As New SqlCeConnection(Conn)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, placed before the amounts in both total labels.
    ''' </summary>
    Dim CompCurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Result of the last DoWork run, with TotalValue and TotalTaxCollected already netted; bound
    ''' directly as the grid's data source, so its DefaultView carries the grid's sort.
    ''' </summary>
    Dim dts As New DataTable
    ''' <summary>
    ''' Export table of eight string columns built from dts for the PDF and Excel outputs; the
    ''' columns are defined once, in DefineDataTable.
    ''' </summary>
    Dim dtre As DataTable = New DataTable
    ''' <summary>
    ''' Set when the form is closed while the worker is running, so RunWorkerCompleted closes the
    ''' form instead of showing results.
    ''' </summary>
    Dim abort As Boolean = False
    Dim gridtotal As Decimal = 0
    ''' <summary>
    ''' True when dtre no longer matches dts (after a search or a grid sort);
    ''' UpdateNewDataToReportView rebuilds dtre only then and resets the flag.
    ''' </summary>
    Dim FormLoadState As Boolean = False
    ''' <summary>
    ''' Trimmed keyword; with fromdate and uptodate it is copied from the controls on the UI thread
    ''' so DoWork never reads controls.
    ''' </summary>
    Dim seedate As String = String.Empty
    Dim fromdate As Date
    Dim uptodate As Date
    ''' <summary>
    ''' Set in the Shown handler; while true, the email, print, PDF and Excel handlers do nothing.
    ''' </summary>
    Dim exportLocked As Boolean = False
    Dim dtp As DataTable = New DataTable
    Dim filenm As String = String.Empty

    ''' <summary>
    ''' Closes the form before any query if the user lacks the View right on this report; otherwise
    ''' sets defaults, defines dtre and runs the first search.
    ''' </summary>
    Private Sub frmtcspayable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Dim security As Boolean = UserRights.IsAllowed("tcs_payable_report", "View")

        If security = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ' The default range runs from 30 days ago to today; the date fields keep only the date
        ' part of each picker.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now

        fromdate = FromDatePicker.Value.Date
        uptodate = UptoDatePicker.Value.Date

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False

        ' Must run before any rebuild of dtre, because dtre.Rows.Add places values by column
        ' position.
        DefineDataTable()

        TotalCollectedLabel.Text = "TCS Collected : " & CompCurrencySymbol & " 0.00 "
        TotalValueLabel.Text = "Total Sale Value : " & CompCurrencySymbol & " 0.00 "

        StartSearch()

    End Sub

    ''' <summary>
    ''' Col1 to Col8 receive serial number, customer, document number, value, tax, date, tax name
    ''' and rate, in the order UpdateNewDataToReportView adds them and the Excel headers label them.
    ''' </summary>
    Private Sub DefineDataTable()
        dtre.Columns.Add("Col1", GetType(String))
        dtre.Columns.Add("Col2", GetType(String))
        dtre.Columns.Add("Col3", GetType(String))
        dtre.Columns.Add("Col4", GetType(String))
        dtre.Columns.Add("Col5", GetType(String))
        dtre.Columns.Add("Col6", GetType(String))
        dtre.Columns.Add("Col7", GetType(String))
        dtre.Columns.Add("Col8", GetType(String))
    End Sub

    ''' <summary>
    ''' Refuses to start while a search is running; otherwise snapshots the criteria, shows the
    ''' loading image and starts the worker.
    ''' </summary>
    Friend Sub StartSearch()
        If SearchWorker.IsBusy <> True Then
            ' Completes any pending dtre rebuild (for example after a sort) while dts still holds
            ' the previous result.
            UpdateNewDataToReportView()
            fromdate = FromDatePicker.Value.Date
            uptodate = UptoDatePicker.Value.Date
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            seedate = Trim(KeywordTextBox.Text)
            ' Start the asynchronous operation.
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on a pool thread and touches no controls; its results stay in dts, and any exception
    ''' reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork

        Dim CmdText As String = String.Empty

        ' An empty keyword drops the name/number filter; otherwise rows match when the customer
        ' name or document number contains the keyword. Only SALE rows are read, oldest first.
        If seedate = String.Empty Then
            CmdText = CmdText + "Select TranDate, CustomerName, DocumentNo, TotalValue, TotalTaxCollected, TaxName, TCSRate + '%' as TCSRate, TranId from TCSRegister where TranDate >= @FromDate and TranDate <= @ToDate and TranType = 'SALE' Order By TranDate ASC"
        Else
            CmdText = CmdText + "Select TranDate, CustomerName, DocumentNo, TotalValue, TotalTaxCollected, TaxName, TCSRate + '%' as TCSRate, TranId from TCSRegister where TranDate >= @FromDate and TranDate <= @ToDate and TranType = 'SALE' and (CustomerName like @SearchWord OR DocumentNo like @SearchWord) Order By TranDate ASC"
        End If

        Using MyConn1 As New SqlCeConnection(Conn)
            Using SCmd As New SqlCeCommand(CmdText, MyConn1)
                ' The keyword is wrapped in % so it matches anywhere, e.g. abc becomes %abc%; the
                ' parameter is added even when the query has no keyword filter.
                SCmd.Parameters.AddWithValue("@SearchWord", "%" & seedate & "%")
                SCmd.Parameters.AddWithValue("FromDate", fromdate)
                SCmd.Parameters.AddWithValue("ToDate", uptodate)
                Using data As New SqlCeDataAdapter(SCmd)
                    ' A new table is assigned rather than the old one cleared, so the grid keeps
                    ' its old source until RunWorkerCompleted rebinds it.
                    dts = New DataTable
                    data.Fill(dts)
                End Using
            End Using
        End Using

        ' Loads register rows of every type dated from seven days before the range start onward,
        ' as the pool of linked documents; rows dated earlier take no part in the adjustments
        ' below.
        CmdText = "Select TotalValue, TotalTaxCollected, LinkDocId, LinkDocType, TranType, TranId from TCSRegister where TranDate >= @FromDate"
        Dim dtlinked As DataTable
        Using MyConns As New SqlCeConnection(Conn)
            Using SCmds As New SqlCeCommand(CmdText, MyConns)
                SCmds.Parameters.AddWithValue("FromDate", fromdate.AddDays(-7))
                Using data As New SqlCeDataAdapter(SCmds)
                    dtlinked = New DataTable
                    data.Fill(dtlinked)
                End Using
            End Using
        End Using
        Dim amount As Decimal = 0
        Dim taxamount As Decimal = 0
        Dim i = 0
        ' For each sale, linked credit notes and sale returns are subtracted and linked debit
        ' notes added, matching LinkDocId to the sale's TranId with LinkDocType INVOICE. Example:
        ' sale 10000 with tax 10, credit note 2000/2, debit note 500/0.5, return 1000/1 gives 7500
        ' and 7.5.
        For Each dr As DataRow In dts.Rows
            amount = 0
            taxamount = 0
            ' Val turns a null or non-numeric cell into 0.
            amount = Val(dr("TotalValue"))
            taxamount = Val(dr("TotalTaxCollected"))

            ' Compute returns DBNull when no row matches the filter, so each sum falls back to 0;
            ' the TranId text is placed inside quotes in the filter expression.
            amount = amount - (IIf(IsDBNull(dtlinked.Compute("SUM(TotalValue)", "TranType = 'CREDIT NOTE' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")), "0", dtlinked.Compute("SUM(TotalValue)", "TranType = 'CREDIT NOTE' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")))
            taxamount = taxamount - (IIf(IsDBNull(dtlinked.Compute("SUM(TotalTaxCollected)", "TranType = 'CREDIT NOTE' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")), "0", dtlinked.Compute("SUM(TotalTaxCollected)", "TranType = 'CREDIT NOTE' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")))

            amount = amount + (IIf(IsDBNull(dtlinked.Compute("SUM(TotalValue)", "TranType = 'DEBIT NOTE' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")), "0", dtlinked.Compute("SUM(TotalValue)", "TranType = 'DEBIT NOTE' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")))
            taxamount = taxamount + (IIf(IsDBNull(dtlinked.Compute("SUM(TotalTaxCollected)", "TranType = 'DEBIT NOTE' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")), "0", dtlinked.Compute("SUM(TotalTaxCollected)", "TranType = 'DEBIT NOTE' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")))

            amount = amount - (IIf(IsDBNull(dtlinked.Compute("SUM(TotalValue)", "TranType = 'SALE RETURN' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")), "0", dtlinked.Compute("SUM(TotalValue)", "TranType = 'SALE RETURN' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")))
            taxamount = taxamount - (IIf(IsDBNull(dtlinked.Compute("SUM(TotalTaxCollected)", "TranType = 'SALE RETURN' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")), "0", dtlinked.Compute("SUM(TotalTaxCollected)", "TranType = 'SALE RETURN' and LinkDocType = 'INVOICE' and LinkDocId = '" & dr("TranId").ToString() & "'")))

            ' Writes the netted figures back through i, which tracks the For Each position; dts is
            ' not reordered inside the loop.
            dts.Rows(i).Item("TotalValue") = amount
            dts.Rows(i).Item("TotalTaxCollected") = taxamount
            i = i + 1
        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether it succeeded or threw.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' The close was deferred by FormClosing; the worker is now idle, so this Close is not
        ' cancelled again.
        If abort = True Then
            Me.Close()
            abort = False
            Exit Sub
        End If
        LoadingImage.Visible = False

        ' On failure dtre is emptied and FormLoadState stays false, so exports report no data
        ' instead of using an earlier result.
        If e.Error IsNot Nothing Then
            dtre.Clear()
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
            TotalCollectedLabel.Text = "TCS Collected : " & CompCurrencySymbol & " 0.00 "
            TotalValueLabel.Text = "Total Sale Value : " & CompCurrencySymbol & " 0.00 "
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Flags dtre as stale and rebuilds it at once from the new dts in query order.
        FormLoadState = True
        UpdateNewDataToReportView()

        If dts.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If

        ' Numeric columns 3 to 5 use the en-IN culture, so any number format on them uses Indian
        ' separators and grouping.
        ResultsGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ResultsGrid.RowTemplate.Height = 35
        ResultsGrid.DataSource = dts
        ResultsGrid.ClearSelection()
        ' Column index 8 exists only once the data source is bound, so it is hidden here and not
        ' in Load.
        ResultsGrid.Columns(8).Visible = False

        Dim totalstk As Decimal = 0
        ' Totals are summed from the netted dts values; SUM over zero rows gives DBNull, which
        ' falls back to 0.
        totalstk = IIf(IsDBNull(dts.Compute("SUM(TotalTaxCollected)", "")), "0", dts.Compute("SUM(TotalTaxCollected)", ""))
        TotalCollectedLabel.Text = "TCS Collected : " & CompCurrencySymbol & " " & totalstk.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        totalstk = IIf(IsDBNull(dts.Compute("SUM(TotalValue)", "")), "0", dts.Compute("SUM(TotalValue)", ""))
        TotalValueLabel.Text = "Total Assessable Value : " & CompCurrencySymbol & " " & totalstk.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Flattens dts into dtre as display strings in the order of dts.DefaultView, which follows the
    ''' grid's sort, so exports match the screen; does nothing unless FormLoadState is set.
    ''' </summary>
    Private Sub UpdateNewDataToReportView()
        If FormLoadState = True Then
            ' The serial number restarts at 1 on every rebuild and goes into Col1.
            Dim i As Integer = 1
            Dim Date1 As String = String.Empty
            Dim Col2 As String = String.Empty
            Dim Col3 As String = String.Empty
            Dim Col4 As String = String.Empty
            Dim Col5 As String = String.Empty
            Dim Col6 As String = String.Empty
            Dim Col7 As String = String.Empty

            dtre.Clear()

            For Each dataRow As DataRow In dts.DefaultView.ToTable().Rows
                ' Dates become dd-MMM-yy and amounts N2 with en-IN grouping, e.g. 1234567.5
                ' becomes 12,34,567.50.
                Date1 = Format(CDate(dataRow("TranDate")), "dd-MMM-yy")
                Col2 = dataRow("CustomerName").ToString()
                Col3 = dataRow("DocumentNo").ToString()
                Col4 = CDec(Val(dataRow("TotalValue").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Col5 = CDec(Val(dataRow("TotalTaxCollected").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Col6 = dataRow("TaxName").ToString()
                Col7 = dataRow("TCSRate").ToString()

                ' The date is placed sixth (Col6), after the tax amount, which matches the Excel
                ' header in column F.
                dtre.Rows.Add(i, Col2, Col3, Col4, Col5, Date1, Col6, Col7)
                i = i + 1
            Next
            FormLoadState = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the 1-based display position into cell 0 of each row just before it is painted, so
    ''' numbering stays 1..n after sorting; the write is skipped when the value already matches, so
    ''' repaints do not keep changing the cell.
    ''' </summary>
    Private Sub DataGridView1_PrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(Me.ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Sorting reorders only dts.DefaultView, so dtre is flagged for rebuild before the next
    ''' export.
    ''' </summary>
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        FormLoadState = True
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    ''' <summary>
    ''' Escape closes the form; during a search the close goes through FormClosing and is deferred.
    ''' </summary>
    Private Sub fmbankrec_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the keyword and restores the 30-day default range before searching again.
    ''' </summary>
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        KeywordTextBox.Text = ""
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now
        fromdate = FromDatePicker.Value.Date
        uptodate = UptoDatePicker.Value.Date
        StartSearch()
    End Sub

    ''' <summary>
    ''' While the worker runs, the close is cancelled and the form disabled against further input;
    ''' abort makes RunWorkerCompleted close it once the query finishes.
    ''' </summary>
    Private Sub RptModuleWiseItemsReceiptsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SearchWorker.IsBusy Then
            abort = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' In admin mode, a user without the report.export role gets a grid limited to single-cell
    ''' selection with clipboard copy disabled, and exportLocked stops the four export handlers;
    ''' tooltips on those buttons explain it.
    ''' </summary>
    Private Sub frmtcspayable_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then

            If AccessControl.IsRoleValid("report.export") <> True Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                exportLocked = True

                ToolTip.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the keyword box runs the same path as clicking Search.
    ''' </summary>
    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each confirmation defaults to No, so pressing Enter on the dialog cancels.
    ''' </summary>
    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If exportLocked <> True Then
            Dim sResult As MsgBoxResult = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If sResult = DialogResult.No Then Exit Sub
            ReportDocumentExport("EMAIL")
        End If
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If exportLocked <> True Then
            Dim sResult As MsgBoxResult = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If sResult = DialogResult.No Then Exit Sub
            ReportDocumentExport("PRINT")
        End If
    End Sub

    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles ExportPdfButton.Click
        If exportLocked <> True Then
            Dim sResult As MsgBoxResult = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If sResult = DialogResult.No Then Exit Sub
            ReportDocumentExport("EXPORT")
        End If
    End Sub

    ''' <summary>
    ''' Shared by email, print and PDF export: rebuilds dtre if stale, renders the embedded local
    ''' report with the header data as DataSet1 and dtre as DataSet2, and passes it to
    ''' InvoicePrinter2.HandleReportAction with usage EMAIL, PRINT or EXPORT.
    ''' </summary>
    Private Sub ReportDocumentExport(ByVal usage As String)
        Dim status As String
        UpdateNewDataToReportView()
        If dtre.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        dtp = BillingData.GetHeaderPrintData("")
        Dim trrp As New Microsoft.Reporting.WinForms.LocalReport()

        Try
            'add datasource
            trrp.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dtp))
            trrp.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", dtre))

            'set report file path
            trrp.ReportEmbeddedResource = "ZalvoVia.rpttcspayable.rdlc"
            ' documentTitle gets a fixed form caption and timePeriod the range as dd-MM-yyyy.
            Dim Cap As String = "FORM NO.27EQ"
            Dim Cap2 As String = "From " & Format(fromdate, "dd-MM-yyyy") & " to " & Format(uptodate, "dd-MM-yyyy")
            Dim param0 As New Microsoft.Reporting.WinForms.ReportParameter("documentTitle", Cap)
            Dim param1 As New Microsoft.Reporting.WinForms.ReportParameter("timePeriod", Cap2)
            Dim parameters As Microsoft.Reporting.WinForms.ReportParameter() = {param1, param0}

            trrp.SetParameters(parameters)

            Dim filePath As String = String.Empty

            ' The temp folder is emptied on every call where possible, which removes files left
            ' by earlier exports that are no longer open.
            filePath = Path.Combine(Path.GetTempPath(), "ZalvoVia")
            If Not Directory.Exists(filePath) Then
                Directory.CreateDirectory(filePath)
            Else
                Try
                    Directory.Delete(filePath, True)
                Catch ioEx As IOException
                End Try
                Directory.CreateDirectory(filePath)
            End If

            ' Dashes become underscores, giving a file named
            ' TCS_Payables_dd_MM_yyyy_to_dd_MM_yyyy.pdf inside the temp subfolder.
            Dim String1 As String = Format(fromdate, "dd-MM-yyyy").Replace("-", "_")
            Dim String2 As String = Format(uptodate, "dd-MM-yyyy").Replace("-", "_")
            Dim filename = "TCS_Payables_" & String1 & "_to_" & String2 & ".pdf"
            filenm = filePath & "\" & filename
            status = InvoicePrinter2.HandleReportAction(usage, filePath, filename, filenm, trrp, "", "")

            Me.Cursor = Cursors.Default
            ' SUCCESS, INVALID and FILE IN USE are handled as shown, and any other status returns
            ' silently; on success only EXPORT shows a message, as print and email give their own
            ' result.
            If status <> "SUCCESS" Then
                If status = "INVALID" Then
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf status = "FILE IN USE" Then
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    Exit Sub
                End If
            Else
                If usage = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The report object is disposed on every path, including the Exit Sub returns inside
            ' Try.
            trrp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dtre if stale and checks it has rows before asking for confirmation, then builds
    ''' the workbook in memory and writes it only if the user picks a file.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExportExcelButton.Click
        If exportLocked <> True Then
            UpdateNewDataToReportView()
            If dtre.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim sResult As MsgBoxResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If sResult = DialogResult.No Then Exit Sub

            Try
                Dim Pck As New ExcelPackage()
                Dim Ws As ExcelWorksheet = Pck.Workbook.Worksheets.Add("TCS Payables")
                ' Writes dtre with its Col1 to Col8 names in row 1; the header assignments below
                ' overwrite those names.
                Ws.Cells("A1").LoadFromDataTable(dtre, True)
                Ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                Ws.Column(1).Width = 10
                Ws.Column(2).Width = 20
                Ws.Column(3).Width = 20
                Ws.Column(4).Width = 20
                ' Columns D to F (value, tax and date) are right-aligned.
                Ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                Ws.Column(5).Width = 20
                Ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                Ws.Column(6).Width = 20
                Ws.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                Ws.Column(7).Width = 20
                Ws.Column(8).Width = 20
                Ws.Column(9).Width = 20

                Ws.Cells("A1").Value = "S.No."
                Ws.Cells("B1").Value = "Customer Name"
                Ws.Cells("C1").Value = "Invoice No."
                Ws.Cells("D1").Value = "Assessable Value"
                Ws.Cells("E1").Value = "Total Tax Collected"
                Ws.Cells("F1").Value = "Date of Collection"
                Ws.Cells("G1").Value = "Tax Name"
                Ws.Cells("H1").Value = "TCS Rate"

                ' Styles only the eight header cells A1:H1: bold, centred, on a solid light fill.
                Dim Hl = Ws.Cells("A1:H1")
                Hl.Style.Font.Bold = True
                Hl.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                Hl.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                Hl.Style.Fill.PatternType = ExcelFillStyle.Solid
                Hl.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                Dim Fs1 = New SaveFileDialog()
                Dim String1 As String = Format(fromdate, "dd-MM-yyyy").Replace("-", "_")
                Dim String2 As String = Format(uptodate, "dd-MM-yyyy").Replace("-", "_")
                ' The suggested name has no extension; the first filter entry supplies .xlsx.
                Fs1.FileName = "TCS_Payables_" & String1 & "_to_" & String2
                Fs1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                Fs1.FilterIndex = 1
                If (Fs1.ShowDialog() = DialogResult.OK) Then
                    ' The file is created and closed first, then overwritten with the package
                    ' bytes; Process.Start then opens it with the program associated with its
                    ' extension.
                    Dim FsA1 = File.Create(Fs1.FileName)
                    FsA1.Close()

                    File.WriteAllBytes(Fs1.FileName, Pck.GetAsByteArray())
                    FsA1.Dispose()
                    Me.Cursor = Cursors.Default
                    Process.Start(Fs1.FileName)
                End If
                Me.Cursor = Cursors.Default
                Hl.Dispose()
                Ws.Dispose()
                Pck.Dispose()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
