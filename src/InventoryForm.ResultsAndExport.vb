' Fills in the results and export side of the inventory form once a background search has produced
' _resultTable. The completion handler shows totals and binds the grid. BuildReportRows then
' copies the grid's current view into _detailTable as formatted strings. The PDF, print, email and
' Excel actions all read _detailTable. Sorting the grid only marks that copy as stale, so it must
' be rebuilt before an export sees the new order. Every action first checks that _isBusy is False,
' which keeps exports from starting while a search is running.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports System.Globalization
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class InventoryForm
    Inherits Form

    Private Sub OnBackgroundProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BackgroundSearchWorker.ProgressChanged

        ' _currentStep is set by the worker's own code, so the label text follows whichever phase
        ' last reported progress; STEP 2 ignores the percentage, and any other step value leaves
        ' the label unchanged.
        Select Case _currentStep

            Case "STEP 1"
                WaitMessageLabel.Text = "Preparing data......" & e.ProgressPercentage & "% complete"
            Case "STEP 2"
                WaitMessageLabel.Text = "Analyzing data......please wait"
            Case "FINAL"
                WaitMessageLabel.Text = "Processing data......" & e.ProgressPercentage & "% complete"

        End Select

    End Sub

    Private Sub OnBackgroundCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundSearchWorker.RunWorkerCompleted

        ' A close asked for while the worker was running is only carried out here, once the worker
        ' has finished, and the flag is then cleared.
        If _closeOnComplete = True Then
            Me.Close()
            _closeOnComplete = False
        Else
            WaitMessageLabel.Visible = False
            LoadingImage.Visible = False

            'Check for data
            If _resultTable.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ReportGrid.Visible = False

                AmountLabel.Text = "Total Amount : " & Defaults.CurrencySymbol & " 0.00"
                ProfitLabel.Text = "Profit : " & Defaults.CurrencySymbol & " 0.00"
                CogsLabel.Text = "Total COGS : " & Defaults.CurrencySymbol & " 0.00"
            Else
                NoRecordsImage.Visible = False
                ReportGrid.Visible = True

                Dim totalAmount, totalCogs, profit As Decimal

                totalAmount = 0
                totalCogs = 0
                profit = 0

                ' IIf evaluates both branches, so Compute runs twice; SUM gives DBNull when every
                ' Amount is null, and the "0" string or the sum object is converted to Decimal on
                ' assignment.
                totalAmount = IIf(IsDBNull(_resultTable.Compute("SUM(Amount)", "")) = True, "0", _resultTable.Compute("SUM(Amount)", ""))
                ' The en-IN culture groups digits in the Indian style, so 1234567 shows as
                ' 12,34,567.00.
                AmountLabel.Text = "Total Amount : " & Defaults.CurrencySymbol & " " & totalAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                totalCogs = IIf(IsDBNull(_resultTable.Compute("SUM(COGS)", "")) = True, "0", _resultTable.Compute("SUM(COGS)", ""))
                CogsLabel.Text = "Total COGS : " & Defaults.CurrencySymbol & " " & totalCogs.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                ' For example, 1200 in sales against 1000 COGS gives a profit of 200.
                profit = totalAmount - totalCogs

                Dim profitPercent As Decimal = 0

                ' The three tests below are mutually exclusive, so exactly one of them writes
                ' ProfitLabel.
                If profit = 0 Then
                    ProfitLabel.Text = "Profit : " & Defaults.CurrencySymbol & " " & profit.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " (" & profitPercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " %)"
                End If

                If profit > 0 Then
                    If totalCogs = 0 Then
                        profitPercent = profit
                    Else
                        ' The percentage is a markup on cost rather than on sales: 200 / 1000 =
                        ' 0.2, which becomes 20.00 % after the multiply below.
                        profitPercent = profit / totalCogs
                    End If

                    profitPercent = profitPercent * 100

                    ProfitLabel.Text = "Profit : " & Defaults.CurrencySymbol & " " & profit.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " (" & profitPercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " %)"
                End If

                ' A loss keeps its negative sign in the amount but shows a positive percentage:
                ' 900 in sales against 1000 COGS gives "Loss : -100.00 (10.00 %)".
                If profit < 0 Then
                    If totalCogs = 0 Then
                        profitPercent = profit * -1
                    Else
                        profitPercent = profit * -1
                        profitPercent = profitPercent / totalCogs
                    End If

                    profitPercent = profitPercent * 100

                    ProfitLabel.Text = "Loss : " & Defaults.CurrencySymbol & " " & profit.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " (" & profitPercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " %)"
                End If

            End If

            ' The column indexes are zero-based, so these are the sixth to eighth grid columns;
            ' their numbers then use the same en-IN grouping as the totals.
            ReportGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ReportGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ReportGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

            ' The table is bound even when it is empty, so the hidden grid still drops any rows
            ' from an earlier search.
            ReportGrid.DataSource = _resultTable
            ReportGrid.ClearSelection()
            ReportGrid.PerformLayout()
        End If

    End Sub

    Private Sub OnPeriodChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        ' Only stores the selection; nothing is searched again until the search runs.
        _clientFilter = TypeComboBox.SelectedItem
    End Sub

    Private Sub OnTodayClick(ByVal sender As Object, ByVal e As EventArgs) Handles TodayLabel.Click
        ' Setting both pickers and then clicking the search button in code reuses the normal
        ' search path, so each of these quick-range links behaves as if the user had searched by
        ' hand.
        FromPicker.Value = Now
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub OnYesterdayClick(ByVal sender As Object, ByVal e As EventArgs) Handles YesterdayLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UptoPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub

    Private Sub OnLast7DaysClick(ByVal sender As Object, ByVal e As EventArgs) Handles SevenDaysLabel.Click
        ' The range runs from seven days before now up to now, which spans eight calendar days
        ' including today.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub OnLast30DaysClick(ByVal sender As Object, ByVal e As EventArgs) Handles ThirtyDaysLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Rebuilds _detailTable only when it has been marked stale, copying rows from the grid's
    ''' DefaultView so that the printed serial numbers follow the user's current sort.
    ''' </summary>
    Private Sub BuildReportRows()
        If _reportRowsOutdated = True Then
            Dim serialNo, tranDate, invoiceNo, clientName, contactNo, amount, cogs, margin As String

            serialNo = String.Empty
            tranDate = String.Empty
            invoiceNo = String.Empty
            clientName = String.Empty
            contactNo = String.Empty
            amount = String.Empty
            cogs = String.Empty
            margin = String.Empty

            ' Clear removes the rows but keeps the columns, and the values are added by position,
            ' so _detailTable's columns must stay in this same eight-field order.
            _detailTable.Clear()

            Dim counter As Integer = 1

            ' ToTable takes a snapshot of the view in its sorted and filtered order, not the raw
            ' order of the rows in _resultTable.
            For Each row As DataRow In _resultTable.DefaultView.ToTable.Rows

                ' The serial number restarts at 1 on every rebuild, so it numbers the view's order
                ' rather than the rows' order in the underlying table.
                serialNo = counter
                ' TranDate goes through Date.Parse, so the stored value must convert to a parsable
                ' date string; the output is a two-digit-year form such as 05-03-24.
                tranDate = Date.Parse(row("TranDate")).ToString("dd-MM-yy")
                invoiceNo = row("InvoiceNo").ToString
                clientName = row("ClientName").ToString
                contactNo = row("ContactNo").ToString
                ' Amount and COGS are stored as preformatted N2 text, so the exports carry text
                ' cells and not numbers.
                amount = Val(CDec(row("Amount"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                cogs = Val(CDec(row("COGS"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                margin = row("Margin").ToString

                _detailTable.Rows.Add(serialNo, tranDate, invoiceNo, clientName, contactNo, amount, cogs, margin)

                counter = counter + 1
            Next

            _reportRowsOutdated = False
        End If
    End Sub

    Private Sub OnReportSorted(ByVal sender As Object, ByVal e As EventArgs) Handles ReportGrid.Sorted
        ' A grid sort changes the view's order, so the detail copy must be rebuilt before the next
        ' export.
        _reportRowsOutdated = True
    End Sub

    Private Sub OnExportPdfClick(ByVal sender As Object, ByVal e As EventArgs) Handles PdfExportButton.Click
        If _isBusy = False Then
            ' No is the default button, so pressing Enter cancels; any answer other than No
            ' continues.
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                RenderReport("EXPORT")
            End If
        End If
    End Sub

    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        If _isBusy = False Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                RenderReport("PRINT")
            End If
        End If
    End Sub

    Private Sub OnEmailClick(ByVal sender As Object, ByVal e As EventArgs) Handles EmailButton.Click
        If _isBusy = False Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                RenderReport("EMAIL")
            End If
        End If
    End Sub

    ''' <summary>
    ''' reportAction is passed on unchanged to HandleReportAction; the three callers pass EXPORT,
    ''' PRINT or EMAIL.
    ''' </summary>
    Private Sub RenderReport(ByVal reportAction As String)

        ' Only _detailTable is checked, so it must already have been built from the current
        ' results.
        If _detailTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            _exportTable = BillingData.GetHeaderPrintData("")

            Cursor = Cursors.WaitCursor

            Dim report As New LocalReport

            Try
                ' DataSet1 and DataSet2 must match the dataset names defined in the embedded
                ' report, or the report cannot find its data.
                report.DataSources.Add(New ReportDataSource("DataSet1", _exportTable))
                report.DataSources.Add(New ReportDataSource("DataSet2", _detailTable))

                report.ReportEmbeddedResource = "ZalvoVia.rptinvoicewisesalesprofit.rdlc"

                ' The timePeriod parameter fills the report's date-range heading in dd-MM-yyyy
                ' form.
                Dim periodParameter As New ReportParameter("timePeriod", "From " & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_uptoDate, "dd-MM-yyyy"))
                Dim parameters() As ReportParameter = {periodParameter}
                report.SetParameters(parameters)

                'Declare variables
                Dim tempFolder As String = String.Empty

                'Fetch temp folder for storing pdf file while email
                tempFolder = Path.Combine(Path.GetTempPath, "ZalvoVia")

                'Check for directory
                If Directory.Exists(tempFolder) = False Then
                    Directory.CreateDirectory(tempFolder)
                Else
                    ' The folder is wiped and recreated on each call, so only the latest generated
                    ' file is ever left in it.
                    Directory.Delete(tempFolder, True)
                    Directory.CreateDirectory(tempFolder)
                End If

                'Get dates for file name
                Dim fromText, uptoText As String

                ' Dashes become underscores, so the file name reads as
                ' Invoicewise_Profit_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
                fromText = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                uptoText = Format(_uptoDate, "dd-MM-yyyy").Replace("-", "_")

                Dim fileName As String = "Invoicewise_Profit_" & fromText & "_to_" & uptoText & ".pdf"
                ' The full path is kept in _lastExportPath as well as being passed to the handler.
                _lastExportPath = tempFolder & "\" & fileName

                Dim result As String = InvoicePrinter2.HandleReportAction(reportAction, tempFolder, fileName, _lastExportPath, report, "", "")
                report.Dispose()

                Cursor = Cursors.Default

                ' A success message appears only for EXPORT, because printing and email give their
                ' own feedback; any result other than SUCCESS or INVALID is passed over silently.
                Select Case result
                    Case "SUCCESS"
                        If reportAction = "EXPORT" Then
                            MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Case "INVALID"
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select

            Catch ex As Exception
                ' The report is disposed on this failure path as well, and the cursor is reset, so
                ' a failure does not leave the form showing a wait cursor.
                report.Dispose()
                Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    Private Sub OnExportExcelClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExcelExportButton.Click
        If _isBusy = False Then
            ' Here the empty check comes before the confirmation, unlike in the PDF path, where
            ' RenderReport checks after the user confirms.
            If _detailTable.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                    Try
                        Using package As New ExcelPackage

                        With package
                            Dim sheet As ExcelWorksheet

                            sheet = .Workbook.Worksheets.Add("Invoicewise Profit")

                            With sheet
                                ' With the header flag set, row 1 gets _detailTable's column names
                                ' and the data starts on row 2; row 1 is relabelled below.
                                .Cells("A1").LoadFromDataTable(_detailTable, True)
                                .Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                                'Set Column
                                .Column(1).Width = 15
                                ' Columns 1 to 4 hold text and are left-aligned; columns 5 to 8
                                ' are right-aligned.
                                .Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                                .Column(2).Width = 20
                                .Column(2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                                .Column(3).Width = 20
                                .Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                                .Column(4).Width = 40
                                .Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                                .Column(5).Width = 20
                                .Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                                .Column(6).Width = 20
                                .Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                                .Column(7).Width = 20
                                .Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                                .Column(8).Width = 20
                                .Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                                'Set heading bold, background WhiteSmoke, horizontal and vertical center
                                .Cells("A1").Value = "SNo."
                                .Cells("B1").Value = "Date"
                                .Cells("C1").Value = "Invoice No."
                                .Cells("D1").Value = "Customer"
                                .Cells("E1").Value = "Contact No."
                                .Cells("F1").Value = "Amount"
                                .Cells("G1").Value = "COGS"
                                .Cells("H1").Value = "Profit/Margin"

                                ' A1:XFD1 covers the whole first row up to the last worksheet
                                ' column, so the header style reaches beyond the eight used cells.
                                With .Cells("A1:XFD1")
                                    .Style.Font.Bold = True
                                    .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                                    .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                                    .Style.Fill.PatternType = ExcelFillStyle.Solid
                                    .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)
                                End With
                            End With

                            Dim saveDialog As New SaveFileDialog

                            Dim fromText, uptoText As String

                            fromText = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                            uptoText = Format(_uptoDate, "dd-MM-yyyy").Replace("-", "_")
                            ' The default name has no extension; the selected .xlsx filter
                            ' supplies one when the user keeps it.
                            saveDialog.FileName = "Invoicewise_Profit_" & fromText & "_to_" & uptoText
                            saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                            saveDialog.FilterIndex = 1

                            If saveDialog.ShowDialog() = DialogResult.OK Then
                                ' Creating and closing the file first truncates any existing file;
                                ' WriteAllBytes then writes the package, which GetAsByteArray
                                ' serializes.
                                File.Create(saveDialog.FileName).Close()
                                File.WriteAllBytes(saveDialog.FileName, .GetAsByteArray)
                                Cursor = Cursors.Default
                                ' Opens the saved workbook in whatever program is registered for
                                ' the file type.
                                Process.Start(saveDialog.FileName)
                            End If

                            ' Reached when the dialog is cancelled as well as after a save.
                            Cursor = Cursors.Default
                        End With
                        End Using
                    Catch ex As Exception
                        Cursor = Cursors.Default
                        ' Any failure, including one in the save dialog or in writing the file,
                        ' ends with a single generic error message.
                        MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                    Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

End Class
