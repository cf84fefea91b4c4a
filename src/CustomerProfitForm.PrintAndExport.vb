' Produces the customer profit results as a PDF export, a print job, an emailed attachment, or an
' Excel workbook. The PDF, print and email handlers each check the shared _isBusy flag, ask for
' confirmation, and then pass an action keyword to RenderReport. RenderReport binds header data
' and _reportTable to an embedded report, rebuilds a temp folder, and lets
' InvoicePrinter2.HandleReportAction carry out the action. The Excel handler writes _reportTable
' into a worksheet, saves it where the user picks, and opens it. Every path reads _reportTable
' together with the _fromDate and _toDate range.
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class CustomerProfitForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Does nothing while _isBusy is set. Button2 is No, so pressing Enter at the prompt cancels
    ''' the export.
    ''' </summary>
    Private Sub OnExportPdfClick(sender As Object, e As EventArgs) Handles ExportPdfButton.Click

        If _isBusy Then

            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

            Exit Sub
        End If
        RenderReport("EXPORT")

    End Sub

    ''' <summary>
    ''' Follows the same guard and confirmation as the PDF handler and differs only in the PRINT
    ''' keyword passed on.
    ''' </summary>
    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles PrintButton.Click

        If _isBusy Then

            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

            Exit Sub
        End If
        RenderReport("PRINT")

    End Sub

    ''' <summary>
    ''' Follows the same pattern and passes EMAIL, so the rendered file goes out as an attachment.
    ''' </summary>
    Private Sub OnEmailClick(sender As Object, e As EventArgs) Handles EmailButton.Click

        If _isBusy Then

            Exit Sub
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

            Exit Sub
        End If
        RenderReport("EMAIL")

    End Sub

    ''' <summary>
    ''' othActions is one of EXPORT, PRINT or EMAIL and is passed unchanged to HandleReportAction,
    ''' which decides what is done with the rendered report.
    ''' </summary>
    Private Sub RenderReport(othActions As String)

        ' Any row at all is enough to go on. Only an empty table stops the action, before any
        ' folder or report work starts.
        If _reportTable.Rows.Count <= 0 Then

            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Header data is fetched again on every call and bound as DataSet1, beside the search
        ' results as DataSet2.
        _exportData = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor
        Dim rLocalReport As LocalReport = New Microsoft.Reporting.WinForms.LocalReport
        Try

            ' The data source names must match the dataset names inside the embedded report
            ' definition, or the report cannot bind them.
            rLocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", _exportData))
            rLocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", _reportTable))
            rLocalReport.ReportEmbeddedResource = "ZalvoVia.rptclientwisesalesprofit.rdlc"

            ' The report shows the searched range as one text parameter built from the two dates
            ' in dd-MM-yyyy form.
            Dim rp1 As New ReportParameter("timePeriod", "From " & Microsoft.VisualBasic.Format(_fromDate, "dd-MM-yyyy") & " to " & Microsoft.VisualBasic.Format(_toDate, "dd-MM-yyyy"))
            Dim rp As ReportParameter() = New ReportParameter() {rp1}
            rLocalReport.SetParameters(rp)

            Dim dirr As String = String.Empty
            dirr = Path.Combine(Path.GetTempPath(), "ZalvoVia")

            ' An existing folder is deleted with all its contents and then recreated, so each run
            ' starts in an empty folder.
            If Not Directory.Exists(dirr) Then

                Directory.CreateDirectory(dirr)

            Else

                Directory.Delete(dirr, True)
                Directory.CreateDirectory(dirr)
            End If

            Dim vDateFrom As String = Microsoft.VisualBasic.Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim vDateTo As String = Microsoft.VisualBasic.Format(_toDate, "dd-MM-yyyy").Replace("-", "_")

            ' Dashes become underscores, so the name reads
            ' Customerwise_Profit_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            Dim fileName As String = "Customerwise_Profit_" & vDateFrom & "_to_" & vDateTo & ".pdf"
            _lastQuery = dirr & "\" & fileName

            ' The folder, the file name and the full path in _lastQuery are all passed on with the
            ' report, and the returned string decides the message shown.
            Dim rStr As String = InvoicePrinter2.HandleReportAction(othActions, dirr, fileName, _lastQuery, rLocalReport, "", "")
            rLocalReport.Dispose()
            Me.Cursor = Cursors.Default

            ' Only SUCCESS with EXPORT shows a confirmation. INVALID jumps to the error message,
            ' and any other result ends silently.
            If rStr = "SUCCESS" Then

                If othActions = "EXPORT" Then

                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else

                End If
            ElseIf rStr = "INVALID" Then

                GoTo thr

            Else

            End If

            Exit Sub
thr:
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        Catch ex As Exception

            ' Any exception disposes the report, restores the cursor and shows one generic error.
            rLocalReport.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Uses its own empty-table check and confirmation and does not go through RenderReport.
    ''' </summary>
    Private Sub OnExportExcelClick(sender As Object, e As EventArgs) Handles ExportExcelButton.Click

        If _isBusy Then

            Exit Sub
        End If
        If _reportTable.Rows.Count <= 0 Then

            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

            Exit Sub
        End If
        Try

            Using rPack As New ExcelPackage()

            ' add a new worksheet to the empty workbook
            Dim worksheet As ExcelWorksheet = rPack.Workbook.Worksheets.Add("Customerwise Profit")
            ' setting Cells and Columns from rows and 
            ' columns properties Cell(Row,Column)

            worksheet.Cells("A1").LoadFromDataTable(_reportTable, True)
            ' Calibri 11 is applied to the whole sheet before column and header styling overrides
            ' parts of it.
            worksheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
            worksheet.Column(1).Width = 20
            worksheet.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            worksheet.Column(2).Width = 20
            worksheet.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            worksheet.Column(3).Width = 40
            worksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            worksheet.Column(4).Width = 20
            worksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            worksheet.Column(5).Width = 20
            worksheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            worksheet.Column(6).Width = 20
            worksheet.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            worksheet.Column(7).Width = 20
            worksheet.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

            ' These labels replace the column names written to row 1, so _reportTable is expected
            ' to hold these seven columns in this order.
            worksheet.Cells("A1").Value = "SNo."
            worksheet.Cells("B1").Value = "Customer ID"
            worksheet.Cells("C1").Value = "Customer Name"
            worksheet.Cells("D1").Value = "Contact No."
            worksheet.Cells("E1").Value = "Amount"
            worksheet.Cells("F1").Value = "COGS"
            worksheet.Cells("G1").Value = "Profit/Margin"

            ' A1:XFD1 covers the whole first row up to the last Excel column, so the header style
            ' reaches past column G.
            Dim vExl As ExcelRange = worksheet.Cells("A1:XFD1")
            vExl.Style.Font.Bold = True
            vExl.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            vExl.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            vExl.Style.Fill.PatternType = ExcelFillStyle.Solid
            vExl.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            Dim sfd As New SaveFileDialog()
            Dim vDateFrom As String = Microsoft.VisualBasic.Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim vDateTo As String = Microsoft.VisualBasic.Format(_toDate, "dd-MM-yyyy").Replace("-", "_")

            ' Uses the same dd_MM_yyyy naming as the PDF, and the xlsx extension comes from the
            ' first filter.
            sfd.FileName = "Customerwise_Profit_" & vDateFrom & "_to_" & vDateTo
            sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            sfd.FilterIndex = 1

            ' If the dialog is cancelled, the package is disposed without saving anything. If it
            ' is accepted, the bytes are written to the chosen path and that path is passed to
            ' Process.Start.
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim fs = System.IO.File.Create(sfd.FileName)
                fs.Close()
                System.IO.File.WriteAllBytes(sfd.FileName, rPack.GetAsByteArray)
                Me.Cursor = Cursors.Default
                Process.Start(sfd.FileName)
            End If

            Me.Cursor = Cursors.Default
            End Using

        Catch ex As Exception

            ' A failure in building, saving or opening the file shows InvoicePrinter2's shared
            ' error text.
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default
    End Sub

End Class
