' Lets the user choose a date range for an account ledger and send the results out as a PDF, a
' print job, an email attachment or an Excel workbook. Each preset range sets both date pickers
' and then calls RefreshLedger to reload the data. The PDF, print and email buttons share
' ExportReport, which renders an embedded RDLC report and passes the action keyword on to
' InvoicePrinter2.HandleReportAction. The rptload flag, set when the form is shown, blocks every
' output path. Closing is held back while SearchWorker is still running.
Imports Microsoft
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports EP = OfficeOpenXml

Partial Public Class LedgerReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the PDF, print, email and Excel handlers do nothing at all. It starts as False
    ''' and only ApplyLiteRestrictions sets it.
    ''' </summary>
    Dim rptload As Boolean
    ''' <summary>
    ''' Header rows fetched again on each ExportReport call and bound to the report as DataSet1.
    ''' </summary>
    Dim cmpinforeporttable As DataTable
    ''' <summary>
    ''' Full path of the generated PDF: the temp export folder, a backslash, then the file name. It
    ''' is handed to HandleReportAction along with its parts.
    ''' </summary>
    Dim exporttimerpath As String
    Private Sub RunSearch(sender As Object, e As EventArgs) Handles SearchButton.Click
        RefreshLedger()
    End Sub

    ''' <summary>
    ''' Gives the same range as the Last 7 Days preset: AddDaysTo(Now, -7) up to Now.
    ''' </summary>
    Private Sub SetLastWeekRange(sender As Object, e As EventArgs) Handles ResetButton.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Microsoft.VisualBasic.DateAndTime.Now, -7)
        ToDatePicker.Value = Microsoft.VisualBasic.DateAndTime.Now
        RefreshLedger()
    End Sub

    ''' <summary>
    ''' Both pickers get the current moment, time of day included, so the range covers a single day.
    ''' </summary>
    Private Sub SetTodayRange(sender As Object, e As EventArgs) Handles TodayLabel.Click
        FromDatePicker.Value = Microsoft.VisualBasic.DateAndTime.Now
        ToDatePicker.Value = Microsoft.VisualBasic.DateAndTime.Now
        RefreshLedger()
    End Sub

    ''' <summary>
    ''' Both ends are set from AddDaysTo with -1, so the range is one day.
    ''' </summary>
    Private Sub SetYesterdayRange(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Microsoft.VisualBasic.DateAndTime.Now, -1)
        ToDatePicker.Value = AppUtilities.AddDaysTo(Microsoft.VisualBasic.DateAndTime.Now, -1)
        RefreshLedger()
    End Sub
    Private Sub SetLastSevenDaysRange(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Microsoft.VisualBasic.DateAndTime.Now, -7)
        ToDatePicker.Value = Microsoft.VisualBasic.DateAndTime.Now
        RefreshLedger()
    End Sub

    Private Sub SetLastThirtyDaysRange(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        ' The end is Now and the start comes from AddDaysTo with -30.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Microsoft.VisualBasic.DateAndTime.Now, -30)
        ToDatePicker.Value = Microsoft.VisualBasic.DateAndTime.Now
        RefreshLedger()
    End Sub

    Private Sub OnExportPdfClick(sender As Object, e As EventArgs) Handles PdfExportButton.Click
        If Not rptload Then
            ' Button2 ("No") is the default, so pressing Enter declines. Any answer other than No
            ' goes on to the export.
            Dim confirm As DialogResult = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2)
            If confirm <> DialogResult.No Then
                ExportReport("EXPORT")
            End If
        End If
    End Sub

    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles PrintButton2.Click
        If Not rptload Then
            Dim confirm As DialogResult = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2)
            If confirm <> DialogResult.No Then
                ExportReport("PRINT")
            End If
        End If

    End Sub

    Private Sub OnEmailClick(sender As Object, e As EventArgs) Handles EmailButton.Click
        If Not rptload Then
            Dim confirm As DialogResult = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2)
            If confirm <> DialogResult.No Then
                ExportReport("EMAIL")
            End If
        End If
    End Sub

    ''' <summary>
    ''' usr is the action keyword ("EXPORT", "PRINT" or "EMAIL") and is passed through unchanged.
    ''' Only "EXPORT" shows a message on success; print and email finish silently.
    ''' </summary>
    Private Sub ExportReport(usr As String)
        ' The ledger decides whether anything is output; the report itself is fed from the header
        ' data and SummaryTable, its string copy.
        If LedgerTable.Rows.Count() > 0 Then
            cmpinforeporttable = BillingData.GetHeaderPrintData("")
            Dim reportviewer As LocalReport = New LocalReport
            Me.Cursor = Cursors.WaitCursor
            Try


                reportviewer.DataSources.Add(New ReportDataSource("DataSet1", cmpinforeporttable))
                reportviewer.DataSources.Add(New ReportDataSource("DataSet2", SummaryTable))
                reportviewer.ReportEmbeddedResource = "ZalvoVia.rptledgerreportwithbal.rdlc"
                Dim paramrptname As New ReportParameter("documentTitle", AccountName + " - Ledger Report")
                Dim paramdt As New ReportParameter("timePeriod", "From " + Format(FromDate, "dd-MM-yyyy") + " to " + Format(EndDate, "dd-MM-yyyy"))
                ' SetParameters matches parameters by name, so the order of the array does not
                ' matter.
                Dim param(1) As ReportParameter
                param(0) = paramdt
                param(1) = paramrptname
                reportviewer.SetParameters(param)


                Dim exportpath As String = String.Empty
                ' The folder is always deleted recursively and then recreated. Each run therefore
                ' starts empty, with only the new PDF in it. If a file inside is still open
                ' elsewhere, Delete throws and the Catch block shows the error.
                exportpath = Path.Combine(Path.GetTempPath(), "ZalvoVia")
                If Not Directory.Exists(exportpath) Then
                    Directory.CreateDirectory(exportpath)
                Else
                    Directory.Delete(exportpath, True)
                    Directory.CreateDirectory(exportpath)
                End If
                ' Turns the dd-MM-yyyy text into a dd_MM_yyyy part for the file name.
                Dim fpart As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim lpart As String = Format(EndDate, "dd-MM-yyyy").Replace("-", "_")
                Dim fileName As String = SafeAccountName + "_Ledger_" + fpart + "_to_" + lpart + ".pdf"
                exporttimerpath = exportpath + "\" + fileName

                Dim actiontype As String = String.Empty
                ' Only client accounts pass their account type and ClientCode. All other accounts
                ' pass empty strings for both.
                If AccountType = "CLIENT" Then
                    actiontype = InvoicePrinter2.HandleReportAction(usr, exportpath, fileName, exporttimerpath, reportviewer, AccountType, ClientCode)
                Else
                    actiontype = InvoicePrinter2.HandleReportAction(usr, exportpath, fileName, exporttimerpath, reportviewer, "", "")
                End If

                ' The cursor is reset before any message box, so the dialog never shows a wait
                ' cursor.
                Me.Cursor = Cursors.Default
                ' Results other than "SUCCESS" and "INVALID" show no message.
                If actiontype = "SUCCESS" Then
                    If usr = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                ElseIf actiontype = "INVALID" Then
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The LocalReport is disposed on every path, whether it succeeded, returned
                ' INVALID or threw.
                reportviewer.Dispose()
            End Try
        Else
            ' When the ledger is empty, the header data is not fetched and nothing is written.
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
    Private Sub OnExportExcelClick(sender As Object, e As EventArgs) Handles ExcelExportButton.Click
        If Not rptload Then
            Dim confirm As DialogResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2)
            If confirm <> DialogResult.No Then
                Try
                    ' The Using block disposes the package even when the save dialog is cancelled
                    ' or an exception occurs.
                    Using pxl As EP.ExcelPackage = New EP.ExcelPackage()
                    Dim ws As EP.ExcelWorksheet = pxl.Workbook.Worksheets.Add("Ledger")
                    ' With the header flag set, row 1 holds the column names and the data starts
                    ' at row 2. B2:E2 is therefore the first data row.
                    ws.Cells("A1").LoadFromDataTable(LedgerTable, True)
                    ws.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))
                    ws.Cells("B2").Style.Font.Bold = True
                    ws.Cells("C2").Style.Font.Bold = True
                    ws.Cells("D2").Style.Font.Bold = True
                    ws.Cells("E2").Style.Font.Bold = True
                    ' With 10 ledger rows the data fills rows 2 to 11, so Count + 1 = 11 is the
                    ' last data row, and it is bolded.
                    ws.Cells("B" + (LedgerTable.Rows.Count + 1).ToString()).Style.Font.Bold = True
                    ws.Cells("C" + (LedgerTable.Rows.Count + 1).ToString()).Style.Font.Bold = True
                    ws.Cells("D" + (LedgerTable.Rows.Count + 1).ToString()).Style.Font.Bold = True
                    ws.Cells("E" + (LedgerTable.Rows.Count + 1).ToString()).Style.Font.Bold = True
                    ws.Column(1).Width = 15
                    ws.Column(2).Width = 50
                    ws.Column(3).Width = 20
                    ws.Column(4).Width = 15
                    ws.Column(5).Width = 15
                    ' XFD is the last worksheet column, so the whole header row is styled,
                    ' including cells beyond the loaded columns.
                    With ws.Cells("A1:XFD1")
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = EP.Style.ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = EP.Style.ExcelVerticalAlignment.Center
                        .Style.Fill.PatternType = EP.Style.ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    End With

                    ' The suggested name matches the PDF naming without the extension. The filter
                    ' at index 1 supplies .xlsx.
                    Dim excelSaver As SaveFileDialog = New SaveFileDialog
                    Dim fpart As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim lpart As String = Format(EndDate, "dd-MM-yyyy").Replace("-", "_")
                    excelSaver.FileName = SafeAccountName + "_Ledger_" + fpart + "_to_" + lpart
                    excelSaver.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    excelSaver.FilterIndex = 1
                    If (excelSaver.ShowDialog() = DialogResult.OK) Then
                        ' Create then Close makes or empties the file. WriteAllBytes then writes
                        ' the finished workbook bytes.
                        System.IO.File.Create(excelSaver.FileName).Close()
                        System.IO.File.WriteAllBytes(excelSaver.FileName, pxl.GetAsByteArray())
                        Me.Cursor = Cursors.Default
                        ' Opens the saved workbook with whatever program is associated with the
                        ' file type.
                        Process.Start(excelSaver.FileName)
                    End If
                    ' This method never sets a wait cursor, so these resets only restore the
                    ' default.
                    Me.Cursor = Cursors.Default
                    End Using
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    ' Any exception, including a failed save or a failed Process.Start, ends up at
                    ' this same message.
                    MessageBox.Show("Something Wrong Happened!! Try Again." + Environment.NewLine + Environment.NewLine + "Possible reasons :" + Environment.NewLine + "1. Microsoft Office installation may be corrupt." + Environment.NewLine + "2. Windows installation registry may be corrupt." + Environment.NewLine + "3. Relevant dll files missing." + Environment.NewLine + Environment.NewLine + "If issue persists, you may contact technical support for assistance.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Me.Cursor = Cursors.Default
            End If

        End If
    End Sub

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' While the search worker is running, the close is refused and the form is disabled.
        ' CancelAsync only sets CancellationPending, so the worker has to notice it and stop on
        ' its own.
        If SearchWorker.IsBusy Then
            IsBusy = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on the Closing event and releases the report's string copy of the ledger.
    ''' </summary>
    Private Sub OnFormClosed(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SummaryTable = Nothing
    End Sub


    ''' <summary>
    ''' Escape closes the form. The form only sees keys pressed while a child control has focus if
    ''' KeyPreview is on.
    ''' </summary>
    Private Sub OnEscapeKeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs once, when the form is first shown. The restrictions apply only in admin mode and only
    ''' when the "report.export" role check fails.
    ''' </summary>
    Private Sub ApplyLiteRestrictions(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode Then
            If Not AccessControl.IsRoleValid("report.export") Then
                ' Single-cell selection with clipboard copy turned off keeps grid data from being
                ' copied out by hand.
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                ' Makes all four output buttons ignore clicks without any message. The tooltips
                ' below are the only explanation the user sees.
                rptload = True
                HelpToolTip.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PdfExportButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PrintButton2, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
