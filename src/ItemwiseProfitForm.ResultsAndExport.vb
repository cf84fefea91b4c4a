' Shows the results of the item-wise profit search and sends them to print, PDF, email or Excel.
' When the background search completes, the sales table is bound to the grid, and the labels show
' the total amount, total COGS and a profit or loss percentage. Sorting the grid sets IsFiltered,
' so RefreshItemsTable can rebuild ItemsTable in the grid's current order. ItemsTable feeds both
' the report in GenerateReport and the Excel workbook. The export buttons do nothing while
' _isLoading is True.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class ItemwiseProfitForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses which wait message ProgressChanged shows; any value other than the three matched
    ''' steps leaves the label unchanged.
    ''' </summary>
    Private _currentStep As String

    ''' <summary>
    ''' While True, the PDF, print, email and Excel handlers take no action.
    ''' </summary>
    Private _isLoading As Boolean
    ''' <summary>
    ''' Full path of the report file, built as the temp folder, a backslash and the date-range file
    ''' name; it is handed to HandleReportAction.
    ''' </summary>
    Private _pdfFilePath As String

    ''' <summary>
    ''' Only STEP 1 and FINAL show the worker's percentage; STEP 2 shows a fixed message.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BackgroundSearch.ProgressChanged
        Select Case _currentStep
            Case _
                "STEP 1"

                WaitLabel.Text = "Preparing data......" + e.ProgressPercentage.ToString() + "% complete"
            Case _
                "STEP 2"

                WaitLabel.Text = "Analyzing data......please wait"
            Case _
                "FINAL"

                WaitLabel.Text = "Processing data......" + e.ProgressPercentage.ToString() + "% complete"
        End Select
    End Sub

    ''' <summary>
    ''' If IsBusy was set while the worker ran, the form is closed instead of showing results, and
    ''' the flag is cleared.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        If IsBusy = True Then
            Close()
            IsBusy = False
            Exit Sub
        End If

        WaitLabel.Visible = False
        ImageLoading.Visible = False

        ' An empty result hides the grid and shows zero totals, but the grid is still bound to the
        ' table below.
        If _salesTable.Rows.Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False

            AmountLabel2.Text = "Total Amount : " + Defaults.CurrencySymbol + " " + "0.00"
            TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " " + "0.00"
            TotalCogsLabel.Text = "Total COGS : " + Defaults.CurrencySymbol + " " + "0.00"
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True

            Dim totalAmount As Decimal = 0
            Dim totalCogs As Decimal = 0
            Dim profitAmount As Decimal = 0

            ' IIf evaluates both branches, so Compute runs twice; a DBNull sum falls back to "0",
            ' which CDec turns into 0.
            totalAmount = CDec(IIf(IsDBNull(_salesTable.Compute("SUM(Amount)", "")), "0", _salesTable.Compute("SUM(Amount)", "")))
            ' The en-IN culture groups digits in the Indian style, so 123456.78 shows as
            ' 1,23,456.78.
            AmountLabel2.Text = "Total Amount : " + Defaults.CurrencySymbol + " " + totalAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

            totalCogs = CDec(IIf(IsDBNull(_salesTable.Compute("SUM(COGS)", "")), "0", _salesTable.Compute("SUM(COGS)", "")))
            TotalCogsLabel.Text = "Total COGS : " + Defaults.CurrencySymbol + " " + totalCogs.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

            profitAmount = totalAmount - totalCogs

            Dim profitPercent As Decimal = 0

            ' The three sign checks are mutually exclusive, so exactly one of them sets
            ' TotalLabel.
            If profitAmount = 0 Then
                TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " " + profitAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " (" + profitPercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " %)"
            End If

            ' Margin is taken over COGS. For example, an amount of 1500 and COGS of 1000 give a
            ' profit of 500, and 500 / 1000 × 100 = 50.00 %. With zero COGS the profit itself is
            ' multiplied by 100, so a profit of 300 shows as 30000.00 %.
            If profitAmount > 0 Then
                If totalCogs = 0 Then
                    profitPercent = profitAmount
                Else
                    profitPercent = profitAmount / totalCogs
                End If

                profitPercent = profitPercent * 100
                TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " " + profitAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " (" + profitPercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " %)"
            End If

            ' The percentage is made positive while the amount keeps its sign. For example, an
            ' amount of 800 and COGS of 1000 give "Loss : … -200.00 (20.00 %)", because 200 / 1000
            ' × 100 = 20.
            If profitAmount < 0 Then
                If totalCogs = 0 Then
                    profitPercent = profitAmount * (-1)
                Else
                    profitPercent = profitAmount * (-1)
                    profitPercent = profitPercent / totalCogs
                End If

                profitPercent = profitPercent * 100
                TotalLabel.Text = "Loss : " + Defaults.CurrencySymbol + " " + profitAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " (" + profitPercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " %)"
            End If
        End If

        ' The indices are zero-based, so these are the grid's fourth to sixth columns. Their en-IN
        ' formatting is set before the table is bound.
        DataGridView1.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.DataSource = _salesTable

        ' This clears the default first-row selection that binding creates.
        DataGridView1.ClearSelection()
        DataGridView1.PerformLayout()
    End Sub

    Private Sub TypeComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeComboBox2.SelectedIndexChanged
        ' The selected item is stored as is; whatever reads FilterType handles a Nothing
        ' selection.
        FilterType = TypeComboBox2.SelectedItem
    End Sub

    ''' <summary>
    ''' Each quick-range button sets both pickers and then clicks Search, so the search runs again
    ''' with the new range.
    ''' </summary>
    Private Sub TodayButton_Click(sender As Object, e As EventArgs) Handles TodayButton.Click
        DateFromPicker.Value = Now
        DateToPicker.Value = Now

        SearchButton.PerformClick()
    End Sub

    Private Sub YesterdayButton_Click(sender As Object, e As EventArgs) Handles YesterdayButton.Click
        ' Both ends are yesterday, so the range covers a single day.
        DateFromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        DateToPicker.Value = AppUtilities.AddDaysTo(Now, -1)

        SearchButton.PerformClick()
    End Sub

    Private Sub Last7DaysButton_Click(sender As Object, e As EventArgs) Handles Last7DaysButton.Click
        DateFromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        DateToPicker.Value = Now

        SearchButton.PerformClick()
    End Sub

    Private Sub Last30DaysButton_Click(sender As Object, e As EventArgs) Handles Last30DaysButton.Click
        DateFromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        DateToPicker.Value = Now

        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Works only after a grid sort has set IsFiltered. It copies the sorted DefaultView into
    ''' ItemsTable and renumbers the serial numbers from 1, then clears the flag so the next call
    ''' does nothing until another sort.
    ''' </summary>
    Private Sub RefreshItemsTable()
        If IsFiltered = True Then
            Dim serialNo As String = String.Empty
            Dim itemName As String = String.Empty
            Dim qty As String = String.Empty
            Dim amount As String = String.Empty
            Dim cogs As String = String.Empty
            Dim margin As String = String.Empty

            ItemsTable.Clear()
            Dim counter = 1

            ' ToTable produces the rows in the view's current sort order, which is the order the
            ' user sees in the grid.
            For Each row As DataRow In _salesTable.DefaultView.ToTable.Rows
                serialNo = counter
                itemName = row("ItemName").ToString()
                qty = row("Qty").ToString()
                ' Amount and COGS are stored as preformatted en-IN strings, so the report and the
                ' Excel sheet receive text rather than numbers.
                amount = Val(CDec(row("Amount"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                cogs = Val(CDec(row("COGS"))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                margin = row("Margin").ToString()
                ItemsTable.Rows.Add(serialNo, itemName, qty, amount, cogs, margin)

                counter += 1
            Next

            IsFiltered = False
        End If
    End Sub

    ''' <summary>
    ''' Marks ItemsTable as out of step with the grid order.
    ''' </summary>
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles DataGridView1.Sorted
        IsFiltered = True
    End Sub

    Private Sub ExportPdfButton_Click(sender As Object, e As EventArgs) Handles ExportPdfButton2.Click
        If _isLoading = True Then

        Else
            Dim result As DialogResult
            ' The default button is No, so pressing Enter cancels.
            result = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("EXPORT")
        End If
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton2.Click
        If _isLoading = True Then

        Else
            Dim result As DialogResult
            result = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("PRINT")
        End If
    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton2.Click
        If _isLoading = True Then

        Else
            Dim result As DialogResult
            result = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            GenerateReport("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' Builds a local RDLC report from the header data and ItemsTable, writes it to a fresh temp
    ''' folder and lets HandleReportAction carry out the action named by the string: EXPORT, PRINT
    ''' or EMAIL.
    ''' </summary>
    Private Sub GenerateReport(action As String)
        ' An empty ItemsTable stops here, before any cursor change or file work.
        If ItemsTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' DataSet1 draws on this header data, and DataSet2 on ItemsTable; the names must match the
        ' datasets in the embedded report.
        ResultTable = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Dim report As New LocalReport

        Try
            report.DataSources.Add(New ReportDataSource("DataSet1", ResultTable))
            report.DataSources.Add(New ReportDataSource("DataSet2", ItemsTable))
            report.ReportEmbeddedResource = "ZalvoVia.rptitemwisesalesprofit.rdlc"

            ' The report's timePeriod parameter receives text such as "From 01-04-2024 to
            ' 30-04-2024", taken from the last searched dates.
            Dim periodParam As New ReportParameter("timePeriod", "From " + Format(_fromDate, "dd-MM-yyyy") + " to " + Format(_toDate, "dd-MM-yyyy"))
            Dim parameters As ReportParameter() = {periodParam}
            report.SetParameters(parameters)

            Dim tempFolder As String = String.Empty
            tempFolder = IO.Path.Combine(IO.Path.GetTempPath(), "ZalvoVia")
            ' The folder is deleted with its contents and recreated, so each run starts empty and
            ' any earlier report file is removed.
            If (Not Directory.Exists(tempFolder)) Then
                Directory.CreateDirectory(tempFolder)
            Else
                Directory.Delete(tempFolder, True)
                Directory.CreateDirectory(tempFolder)
            End If

            ' Dashes become underscores, so 01-04-2024 gives the file name
            ' Itemwise_Profit_01_04_2024_to_30_04_2024.pdf.
            Dim fromText As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim toText As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
            Dim fileName As String = "Itemwise_Profit_" + fromText + "_to_" + toText + ".pdf"

            _pdfFilePath = tempFolder + "\" + fileName
            Dim result As String = InvoicePrinter2.HandleReportAction(action, tempFolder, fileName, _pdfFilePath, report, "", "")

            report.Dispose()
            Me.Cursor = Cursors.Default

            ' Only EXPORT gets a success message, FAILED is shown nothing here, and INVALID gets
            ' an error box.
            If result = "SUCCESS" Then
                If action = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf result = "FAILED" Then

            ElseIf result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' An exception before disposal still releases the report and restores the cursor.
            report.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ExportExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelExportButton2.Click
        If _isLoading = True Then

        Else
            ' The row count is checked before the confirmation, so an empty table never asks.
            If ItemsTable.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim confirmResult As DialogResult
            confirmResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If confirmResult = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                Try
                    Using package As New ExcelPackage
                    Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Itemwise Profit")

                    ' With headers on, row 1 first holds the ItemsTable column names, which the
                    ' cells set below replace with display labels.
                    sheet.Cells("A1").LoadFromDataTable(ItemsTable, True)

                    ' Calibri 11 is applied to every cell; the column widths and alignments after
                    ' it override only alignment.
                    sheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                    sheet.Column(1).Width = 15
                    sheet.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    sheet.Column(2).Width = 40
                    sheet.Column(2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    sheet.Column(3).Width = 20
                    sheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Column(4).Width = 20
                    sheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Column(5).Width = 20
                    sheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Column(6).Width = 20
                    sheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    sheet.Cells("A1").Value = "SNo."
                    sheet.Cells("B1").Value = "Item Name"
                    sheet.Cells("C1").Value = "Qty. Sold"
                    sheet.Cells("D1").Value = "Amount"
                    sheet.Cells("E1").Value = "COGS"
                    sheet.Cells("F1").Value = "Profit/Margin"

                    ' XFD is the last column Excel allows, so the style covers the whole first row
                    ' and not only A to F.
                    Dim headerRange As ExcelRange = sheet.Cells("A1:XFD1")
                    headerRange.Style.Font.Bold = True
                    headerRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    headerRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    headerRange.Style.Fill.PatternType = ExcelFillStyle.Solid
                    headerRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                    ' The suggested name has no extension, and the .xlsx filter supplies it.
                    Using saveDialog As New SaveFileDialog
                    Dim fromText As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim toText As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")

                    saveDialog.FileName = "Itemwise_Profit_" + fromText + "_to_" + toText
                    saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    saveDialog.FilterIndex = 1

                    If saveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The file is created or truncated and closed at once, so WriteAllBytes
                        ' can then write the whole workbook to it.
                        File.Create(saveDialog.FileName).Close()
                        File.WriteAllBytes(saveDialog.FileName, package.GetAsByteArray)

                        Me.Cursor = Cursors.Default

                        ' Opens the saved workbook in whatever program the system associates with
                        ' the file type.
                        Process.Start(saveDialog.FileName)
                    End If
                    End Using

                    ' The cursor is reset on every path out: after saving, after a cancelled
                    ' dialog, in the catch block and once more at the end.
                    Me.Cursor = Cursors.Default
                    End Using
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
