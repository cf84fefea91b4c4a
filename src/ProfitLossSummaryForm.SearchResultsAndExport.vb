' Runs a profit and loss search on the SearchWorker background worker, shows its progress, then
' shows the results in ReportGrid and sends them to PDF, print, email or Excel. Date shortcut
' labels set the two pickers and click SearchButton. StartBackgroundLoad captures the dates and
' starts the worker. The progress handler picks its wording from CurrentStep, and the completion
' handler binds ResultTable and shows NetProfit. The grid reads ResultTable, while every export
' reads ReportTable and names its output from FromDate and ToDate2, so a search has to finish
' before an export has anything to use.
Imports System.IO
Imports System.Globalization
Imports Microsoft.Reporting.WinForms

Partial Public Class ProfitLossSummaryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Placed before the amount in the Net Profit or Net Loss text that OnLoadCompleted writes to
    ''' TotalLabel.
    ''' </summary>
    Private CurrencySymbol As String
    ''' <summary>
    ''' Checked when the worker completes: if True, the form closes instead of showing results, and
    ''' the flag is cleared.
    ''' </summary>
    Private CloseRequested As Boolean
    ''' <summary>
    ''' Bound to ReportGrid and read row by row, through its DefaultView, by both grid formatting
    ''' handlers.
    ''' </summary>
    Private ResultTable As New DataTable
    ''' <summary>
    ''' The data behind every export and print; while it has no rows, RenderReport and ExportToExcel
    ''' refuse to run.
    ''' </summary>
    Private ReportTable As New DataTable

    ''' <summary>
    ''' Its sign chooses the caption in OnLoadCompleted: only a value above zero is shown as profit.
    ''' </summary>
    Dim NetProfit As Decimal

    ''' <summary>
    ''' Date parts of the pickers, copied when a search starts, so exports use the range that was
    ''' searched even if the pickers change later.
    ''' </summary>
    Dim FromDate, ToDate2 As Date

    ''' <summary>
    ''' Chooses the progress message; only "STEP 1", "STEP 2" and "FINAL" change the label.
    ''' </summary>
    Dim CurrentStep As String

    Dim HeaderData As DataTable
    Dim PdfFilePath As String

    Private Sub UpdateProgressText(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles SearchWorker.ProgressChanged
        ' ProgressChanged is raised on the UI thread, so the label can be set directly. Any other
        ' CurrentStep value leaves the previous text in place, and "STEP 2" ignores the
        ' percentage.
        Select Case CurrentStep
            Case "STEP 1"
                WaitMessageLabel.Text = "Preparing data......" & e.ProgressPercentage & "% complete"
            Case "STEP 2"
                WaitMessageLabel.Text = "Analyzing data......please wait"
            Case "FINAL"
                WaitMessageLabel.Text = "Processing data......" & e.ProgressPercentage & "% complete"
        End Select
    End Sub

    Private Sub OnLoadCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' Results are not shown after a close request, and the flag is reset so it does not carry
        ' over.
        If CloseRequested = True Then
            Me.Close()
            CloseRequested = False
            Exit Sub
        End If

        WaitMessageLabel.Visible = False
        LoadingImage.Visible = False

        ' An empty result swaps the grid and export link for the no-records image.
        If ResultTable.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ReportGrid.Visible = False
            ExportLinkLabel.Visible = False
        Else
            NoRecordsImage.Visible = False
            ReportGrid.Visible = True
            ExportLinkLabel.Visible = True
        End If

        ReportGrid.RowTemplate.Height = 30
        ReportGrid.DataSource = ResultTable
        ReportGrid.ClearSelection()
        ReportGrid.PerformLayout()

        ' Zero counts as a loss. For -1250.5, the en-IN N2 format keeps the sign and gives "Net
        ' Loss : " plus the symbol and "-1,250.50"; 1234567.5 would show as "12,34,567.50" under
        ' Indian digit grouping.
        If NetProfit > 0 Then
            TotalLabel.Text = "Net Profit : " & CurrencySymbol & " " & NetProfit.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Else
            TotalLabel.Text = "Net Loss : " & CurrencySymbol & " " & NetProfit.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If

    End Sub

    Private Sub FormatResultCell(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles ReportGrid.CellFormatting
        ' Ignores the header row (-1) and any index past the table. The grid row is matched to the
        ' DefaultView row at the same index.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= ResultTable.Rows.Count - 1 Then

            Dim rowView As DataRowView = ResultTable.DefaultView(e.RowIndex)

            ' The Param column sets the row's style. "Grey" and "Black" rows are bold, "Black" and
            ' "Black2" look the same here, and only "Black" differs later, by its borders. Other
            ' values get no styling.
            Select Case rowView("Param").ToString
                Case "Grey"
                    ReportGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    ReportGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.DimGray
                    ReportGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.DimGray
                    ReportGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = Color.DimGray

                Case "Blue"
                    ReportGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = SystemColors.HotTrack
                    ReportGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = SystemColors.HotTrack
                    ReportGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = SystemColors.HotTrack

                Case "Black"
                    ReportGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    ReportGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Black
                    ReportGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Black
                    ReportGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = Color.Black

                Case "Black2"
                    ReportGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    ReportGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Black
                    ReportGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Black
                    ReportGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = Color.Black

                Case "Red"
                    ReportGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                    ReportGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Red
                    ReportGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = Color.Red
            End Select

            ' Total rows have their second column right-aligned, so the caption sits beside the
            ' amounts.
            If rowView("ItemName").ToString = "Gross Profit" OrElse rowView("ItemName").ToString = "Net Profit/Loss" Then
                ReportGrid.Rows(e.RowIndex).Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            End If

        End If

    End Sub

    Private Sub PaintResultCellBorders(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles ReportGrid.CellPainting
        If e.RowIndex >= 0 AndAlso e.RowIndex >= 0 Then

            ' Top and bottom borders are removed from every data cell by default, so the grid
            ' shows no row lines except the ones set below.
            e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
            e.AdvancedBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None

            If e.ColumnIndex = 1 OrElse e.ColumnIndex = 2 OrElse e.ColumnIndex = 3 Then
                If e.RowIndex <= ResultTable.Rows.Count - 1 Then
                    Dim rowView As DataRowView = ResultTable.DefaultView(e.RowIndex)


                    ' "Black" rows get a line above and below in columns 1 to 3, framing them.
                    If rowView("Param").ToString = "Black" Then
                        e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.Single
                        e.AdvancedBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.Single
                    Else
                        e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
                        e.AdvancedBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None
                    End If

                    ' Total rows get one line under the amount columns (2 and 3) only, not under
                    ' the caption column.
                    If rowView("ItemName").ToString = "Gross Profit" OrElse rowView("ItemName").ToString = "Net Profit/Loss" Then
                        If e.ColumnIndex = 2 OrElse e.ColumnIndex = 3 Then
                            e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.Single
                        End If
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub SetRangeToToday(sender As Object, e As System.EventArgs) Handles TodayLabel.Click
        FromPicker.Value = Now
        UpToPicker.Value = Now
        ' PerformClick runs StartBackgroundLoad, so picking a shortcut starts the search at once.
        SearchButton.PerformClick()
    End Sub

    Private Sub SetRangeToYesterday(sender As Object, e As System.EventArgs) Handles YesterdayLabel.Click
        ' Both pickers are set to the same day, offset by -1 from Now.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UpToPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub

    Private Sub SetRangeToLastWeek(sender As Object, e As System.EventArgs) Handles Last7DaysLabel.Click
        ' The range runs from the day offset by -7 to today inclusive, because StartBackgroundLoad
        ' keeps only the date parts.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub SetRangeToLastMonth(sender As Object, e As System.EventArgs) Handles ThirtyDaysLabel.Click
        ' This covers the same 30 days ending today as SetRangeToLastThirtyDays.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub SetRangeToLastThirtyDays(sender As Object, e As System.EventArgs)
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub StartBackgroundLoad(sender As Object, e As System.EventArgs) Handles SearchButton.Click
        ' RunWorkerAsync throws if the worker is still running, so a second click only shows a
        ' warning.
        If SearchWorker.IsBusy <> True Then
            WaitMessageLabel.Text = "Please wait......preparing"
            WaitMessageLabel.Visible = True
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False

            ' The grid is bound to a copy, so it no longer reads ResultTable until OnLoadCompleted
            ' binds it again.
            ReportGrid.DataSource = ResultTable.Copy()
            ReportGrid.Visible = False

            ' .Date drops the time, so a range like 01-04 to 30-04 covers whole days whatever time
            ' the pickers hold.
            FromDate = FromPicker.Value.Date
            ToDate2 = UpToPicker.Value.Date

            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ConfirmExportPdf(sender As Object, e As System.EventArgs) Handles ExportPdfButton.Click
        ' No is the default button, and any answer other than No goes on to the export.
        Dim answer As DialogResult = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If answer <> DialogResult.No Then
            RenderReport("EXPORT")
        End If
    End Sub

    Private Sub ConfirmPrint(sender As Object, e As System.EventArgs) Handles PrintButton.Click
        Dim answer As DialogResult = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If answer <> DialogResult.No Then
            RenderReport("PRINT")
        End If
    End Sub

    Private Sub ConfirmEmail(sender As Object, e As System.EventArgs) Handles EmailButton.Click
        Dim answer As DialogResult = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If answer <> DialogResult.No Then
            RenderReport("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' action is one of "EXPORT", "PRINT" or "EMAIL" and is passed to
    ''' InvoicePrinter2.HandleReportAction, which does the work and returns a status string.
    ''' </summary>
    Private Sub RenderReport(action As String)
        If ReportTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim headerFilter As String = String.Empty
        ' The header rows for the report are fetched again on each call.
        HeaderData = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Dim report As New LocalReport()

        Try
            ' LocalReport matches data sources by name, so "DataSet1" and "DataSet2" must be the
            ' dataset names in the embedded report definition, and "timePeriod" must be one of its
            ' parameters.
            report.DataSources.Add(New ReportDataSource("DataSet1", HeaderData))
            report.DataSources.Add(New ReportDataSource("DataSet2", ReportTable))

            report.ReportEmbeddedResource = "ZalvoVia.rptacprofitlosssummary.rdlc"

            Dim timePeriodParameter As ReportParameter = New ReportParameter("timePeriod", "From " & Format(FromDate, "dd-MM-yyyy") & " to " & Format(ToDate2, "dd-MM-yyyy"))

            ' Set the report parameters for the report
            Dim parameters As ReportParameter() = New ReportParameter() {timePeriodParameter}
            report.SetParameters(parameters)


            Dim tempFolder As String = String.Empty

            ' The temporary folder is deleted with its contents and created again, so only the
            ' latest file is left in it.
            tempFolder = Path.Combine(Path.GetTempPath, "ZalvoVia")
            If Not Directory.Exists(tempFolder) Then
                Directory.CreateDirectory(tempFolder)
            Else
                Directory.Delete(tempFolder, True)
                Directory.CreateDirectory(tempFolder)
            End If

            ' For 1 April 2024 to 30 April 2024 this gives
            ' "Profit_and_Loss_Summary_01_04_2024_to_30_04_2024.pdf".
            Dim fromText As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim toText As String = Format(ToDate2, "dd-MM-yyyy").Replace("-", "_")

            Dim fileName As String = "Profit_and_Loss_Summary_" & fromText & "_to_" & toText & ".pdf"
            PdfFilePath = tempFolder & "\" & fileName

            Dim result As String = InvoicePrinter2.HandleReportAction(action, tempFolder, fileName, PdfFilePath, report, "", "")

            report.Dispose()
            Me.Cursor = Cursors.Default

            ' Only an EXPORT that returns "SUCCESS" shows a message. Any status other than
            ' "SUCCESS" or "INVALID" passes without notice.
            Select Case result
                Case "SUCCESS"
                    If action = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            ' The error path also disposes the report and restores the cursor, matching the
            ' success path.
            report.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ExportToExcel(sender As Object, e As System.EventArgs) Handles ExcelExportButton.Click
        ' The empty check comes before the confirmation, so nothing is asked when there is no
        ' data.
        If ReportTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim answer As DialogResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If answer <> DialogResult.No Then
            Try
                Using package As New OfficeOpenXml.ExcelPackage
                Dim sheet As OfficeOpenXml.ExcelWorksheet = package.Workbook.Worksheets.Add("Profit and Loss Summary")

                ' True writes the DataTable column names into row 1; these are then replaced by
                ' the display captions below.
                sheet.Cells("A1").LoadFromDataTable(ReportTable, True)
                sheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                sheet.Column(1).Width = 50
                sheet.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left

                sheet.Column(2).Width = 20
                sheet.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

                sheet.Column(3).Width = 20
                sheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right


                'make the values in row 1 bold
                sheet.Cells("A1").Value = "Particulars"
                ' Columns D to H have their header cleared; any data under them loaded from the
                ' table is kept.
                sheet.Cells("B1").Value = "Amount"
                sheet.Cells("C1").Value = "% of Income"
                sheet.Cells("D1").Value = ""
                sheet.Cells("E1").Value = ""
                sheet.Cells("F1").Value = ""
                sheet.Cells("G1").Value = ""
                sheet.Cells("H1").Value = ""

                ' XFD is the last column in Excel, so this styles the whole first row, not just
                ' the filled cells.
                With sheet.Cells("A1:XFD1")
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With


                Dim saveDialog As New SaveFileDialog()
                Dim fromText As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim toText As String = Format(ToDate2, "dd-MM-yyyy").Replace("-", "_")

                ' No extension is given; FilterIndex 1 selects the .xlsx filter, so the dialog
                ' adds that extension.
                saveDialog.FileName = "Profit_and_Loss_Summary_" & fromText & "_to_" & toText
                saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"

                saveDialog.FilterIndex = 1

                If saveDialog.ShowDialog() = DialogResult.OK Then
                    ' WriteAllBytes creates or overwrites the file, and GetAsByteArray builds the
                    ' workbook bytes. Process.Start then opens the file with whatever program
                    ' Windows has set for it.
                    File.Create(saveDialog.FileName).Close()
                    File.WriteAllBytes(saveDialog.FileName, package.GetAsByteArray())
                    Me.Cursor = Cursors.Default
                    Process.Start(saveDialog.FileName)
                End If
                Me.Cursor = Cursors.Default
                End Using

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                ' Any failure while building, saving or opening the file ends here with the
                ' generic message.
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
