' Shows, product by product, the serial numbers still in stock, and can print, email or export
' them as PDF, or export them to Excel. Load checks the view right, fills the group and brand
' lookups, builds dt1 once and runs Search. Search turns the filter texts into ids, gives dat a
' fresh schema and starts LoadWorker. The worker queries SQL Server CE, builds dat and copies it
' into dt1 as text. RunWorkerCompleted binds dat to the grid, while the report and Excel buttons
' read dt1. A close requested during a load is deferred until the worker completes.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

Partial Public Class ItemwiseSerialsForm
    ''' <summary>
    ''' One connection shared by both worker queries; each data adapter Fill opens it if closed and
    ''' restores its prior state afterwards.
    ''' </summary>
    Dim strcon1 As String = BillingData.GetConnectionString()
    Dim cn1 As New SqlCeConnection(strcon1)
    Dim dt As New DataTable
    ''' <summary>
    ''' Text-only copy of dat used by the print, PDF, email and Excel paths; its columns are added
    ''' once by setdt1 and its rows are replaced by each convertlist run.
    ''' </summary>
    Dim dt1 As New DataTable
    ''' <summary>
    ''' Rebuilt by setdt0 on every search and bound to the grid when the worker completes.
    ''' </summary>
    Dim dat As DataTable
    ''' <summary>
    ''' Set by FormClosing when the user closes during a load, so RunWorkerCompleted closes the form
    ''' instead of binding results.
    ''' </summary>
    Dim isClosing As Boolean = False
    Dim querystring As String = String.Empty
    Dim reportgroup As String = String.Empty
    Dim reportbrand As String = String.Empty
    Dim totalstock As Decimal
    Dim searchgroupid As String = String.Empty
    Dim searchbrandid As String = String.Empty
    Dim searchkeyword As String = String.Empty
    ''' <summary>
    ''' Set in the Shown handler; when true, the four export buttons return without doing anything.
    ''' </summary>
    Dim isLiteEdition As Boolean = False
    Dim dtbusinessinfo As New DataTable
    Dim filepath As String = String.Empty

    Public Sub New()
        InitializeComponent()
        ' DoWork is attached here, while RunWorkerCompleted is attached through Handles, so both
        ' fire for LoadWorker.
        AddHandler LoadWorker.DoWork, AddressOf LoadWorker_DoWork
    End Sub

    Private Sub ItemwiseSerialsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The rights check runs before any lookup or query; Exit Sub after Close keeps the initial
        ' Search from running.
        If UserRights.IsAllowed("available_serial_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ' Without auto-generation, the grid shows only its predefined columns, and dat columns
        ' that have none are not added.
        ResultsGrid.AutoGenerateColumns = False
        loadbrand()
        loadgroup()
        ' Must run only once per form, because adding the same column names a second time would
        ' throw.
        setdt1()
        GroupComboBox.Focus()
        ' The first search runs with empty filters, so every product with available serials is
        ' listed.
        Search()
    End Sub

    Private Sub setdt1()
        ' Col1 to Col6 receive SNo, Particulars, EntryDate, Stock, SalePrice and MRP, in that
        ' order, as text from convertlist.
        dt1.Columns.Add("Col1", GetType(String))
        dt1.Columns.Add("Col2", GetType(String))
        dt1.Columns.Add("Col3", GetType(String))
        dt1.Columns.Add("Col4", GetType(String))
        dt1.Columns.Add("Col5", GetType(String))
        dt1.Columns.Add("Col6", GetType(String))
    End Sub

    Private Sub setdt0()
        ' A new table each search, so rows from the previous search are never mixed in.
        dat = New DataTable
        dat.Columns.Add("SNo", GetType(String))
        dat.Columns.Add("Particulars", GetType(String))
        dat.Columns.Add("EntryDate", GetType(String))
        dat.Columns.Add("Stock", GetType(String))
        dat.Columns.Add("SalePrice", GetType(Decimal))
        dat.Columns.Add("MRP", GetType(Decimal))
        ' isBold marks the product header rows and the TOTAL rows, and ItemName carries the
        ' product name only on those rows.
        dat.Columns.Add("isBold", GetType(Boolean))
        dat.Columns.Add("ItemName", GetType(String))
    End Sub

    Private Sub loadgroup()
        GroupComboBox.DataSource = BillingData.LoadLookupTable("group")
        GroupComboBox.ValueMember = "Id"
        GroupComboBox.DisplayMember = "GroupName"
        ' Clearing the text leaves no group selected, which Search treats as no group filter.
        GroupComboBox.Text = ""
    End Sub

    Private Sub loadbrand()
        BrandComboBox.DataSource = BillingData.LoadLookupTable("brand")
        BrandComboBox.ValueMember = "Id"
        BrandComboBox.DisplayMember = "BrandName"
        BrandComboBox.Text = ""
    End Sub

    Public Sub Search()
        ' A BackgroundWorker cannot be started while it is running, so a second search during a
        ' load only shows a message.
        If LoadWorker.IsBusy <> True Then
            searchgroupid = String.Empty
            If Trim(GroupComboBox.Text) <> "" Then
                searchgroupid = BillingData.GetGroupIdByName(Trim(GroupComboBox.Text))
                ' In VB, comparing a String with = Nothing is also true for an empty string, so an
                ' unknown name stops the search whether the lookup returns Nothing or an empty
                ' string.
                If searchgroupid = Nothing Then
                    MessageBox.Show("Select or enter valid group name")
                    Exit Sub
                End If
            End If

            searchbrandid = String.Empty
            If Trim(BrandComboBox.Text) <> "" Then
                searchbrandid = BillingData.GetBrandIdByName(Trim(BrandComboBox.Text))
                If searchbrandid = Nothing Then
                    MessageBox.Show("Select or enter valid brand name")
                    Exit Sub
                End If
            End If

            ' An empty keyword means no name filter is applied.
            searchkeyword = Trim(KeywordTextBox.Text)

            ' dat must exist before the worker starts, because DoWork adds rows to it directly.
            setdt0()
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False

            ' The three search fields set above are read by the worker thread, so they must be
            ' assigned before this call.
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Lists, item by item, the serials entered by purchase or stock
    ''' adjustment credit that are neither sold nor taken out again (purchase return or stock
    ''' adjustment debit): a bold numbered header row for the item, one row a serial and a TOTAL
    ''' row with the item's count. dt1 is then filled from dat for print and export.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        ' Only entry rows are read here: purchase or stock adjustment credit rows that are not
        ' deleted. Filter clauses are appended only for the filters that were given.
        Dim cmdtext As String = "Select SS.SerialNo, SS.ProductId, SS.CreatedOn, SS.SalePrice, SS.MRP, PM.ProductName from StockSerials SS, ProductMaster PM where SS.ProductId = PM.Id and SS.Deleted = 0 and (SS.AccountType = 'PURCHASE' OR SS.AccountType = 'STOCK ADJUSTMENT CREDIT')"
        If searchgroupid <> String.Empty Then cmdtext &= " and PM.GroupName = @GroupId"
        If searchbrandid <> String.Empty Then cmdtext &= " and PM.Brand = @BrandId"
        If searchkeyword <> String.Empty Then cmdtext &= " and PM.ProductName like @SearchKeyword"
        ' Sorting by product name keeps each product's serials adjacent, which the grouping loop
        ' below relies on; within one product, serials follow ascending Id.
        cmdtext &= " Order By PM.ProductName ASC, SS.Id ASC"
        Dim serials As New DataTable
        Dim takenout As New DataTable
        Using cmd As New SqlCeCommand(cmdtext, cn1)
            cmd.Parameters.AddWithValue("GroupId", searchgroupid)
            cmd.Parameters.AddWithValue("BrandId", searchbrandid)
            ' Wrapping the keyword in % makes LIKE match any product name that contains it
            ' anywhere.
            cmd.Parameters.AddWithValue("SearchKeyword", "%" & searchkeyword & "%")
            Using sda As New SqlCeDataAdapter(cmd)
                sda.Fill(serials)
            End Using
        End Using
        ' Taken-out rows are read without the search filters, so every return or debit is known
        ' whatever the filter.
        Using cmd As New SqlCeCommand("Select SerialNo, ProductId from StockSerials where Deleted = 0 and (AccountType = 'PURCHASE RETURN' OR AccountType = 'STOCK ADJUSTMENT DEBIT')", cn1)
            Using sda As New SqlCeDataAdapter(cmd)
                sda.Fill(takenout)
            End Using
        End Using
        ' Keys pair ProductId with SerialNo, for example product 5 with serial A1 gives 5|A1, so
        ' the same serial number under another product is not excluded.
        Dim outkeys As New HashSet(Of String)
        For Each dr As DataRow In takenout.Rows
            outkeys.Add(dr("ProductId").ToString & "|" & dr("SerialNo").ToString)
        Next

        Dim count As Integer = 0
        Dim itemname As String = Nothing
        Dim itemstock As Integer = 0
        For Each dr As DataRow In serials.Rows
            ' One matching taken-out row hides every entry row that has the same product and
            ' serial pair.
            If outkeys.Contains(dr("ProductId").ToString & "|" & dr("SerialNo").ToString) Then Continue For
            ' The sold check receives only the serial number and runs once for each row that gets
            ' past the taken-out check.
            If BillingData.IsSerialSold(dr("SerialNo").ToString) Then Continue For
            ' A new group starts whenever the product name changes, so products that share a name
            ' fall into one group.
            If dr("ProductName").ToString <> itemname Then
                ' The previous product's TOTAL row is written before the next header; no TOTAL is
                ' written before the first group.
                If itemname IsNot Nothing Then dat.Rows.Add(String.Empty, "TOTAL", String.Empty, itemstock.ToString, DBNull.Value, DBNull.Value, True, itemname)
                ' Products whose serials were all skipped get no header, so numbering has no gaps.
                ' For example, if A has 2 available serials, all of B's are sold and C has 1, the
                ' rows are 1 A, two serials, TOTAL 2, then 2 C, one serial, TOTAL 1.
                count += 1
                itemname = dr("ProductName").ToString
                itemstock = 0
                dat.Rows.Add(count.ToString, itemname, String.Empty, String.Empty, DBNull.Value, DBNull.Value, True, itemname)
            End If
            itemstock += 1
            ' A null CreatedOn gives a blank entry date; otherwise the date is formatted with the
            ' current culture's abbreviated month name.
            Dim entrydate As String = If(dr("CreatedOn") Is DBNull.Value, String.Empty, Format(CDate(dr("CreatedOn")), "dd-MMM-yy"))
            ' Serial rows have an empty SNo and isBold False, and always show a stock of 1.
            dat.Rows.Add(String.Empty, dr("SerialNo").ToString, entrydate, "1", dr("SalePrice"), dr("MRP"), False, String.Empty)
        Next
        ' Closes the last group, since the loop writes a TOTAL only when the product name changes.
        If itemname IsNot Nothing Then dat.Rows.Add(String.Empty, "TOTAL", String.Empty, itemstock.ToString, DBNull.Value, DBNull.Value, True, itemname)

        ' convertlist also runs on the worker thread, so dt1 is ready when the load completes.
        convertlist()
    End Sub

    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' The deferred close path: the load has finished, so Close now goes through, and the grid
        ' is not rebound.
        If isClosing = True Then
            Me.Close()
            isClosing = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        If dat.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True

        End If

        ' Grid columns 4 and 5 get Indian number formatting, matching the en-IN text that
        ' convertlist writes for the reports.
        ResultsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.RowTemplate.Height = 30

        ResultsGrid.DataSource = dat
        ' Clears the default selection so that no row appears highlighted after binding.
        ResultsGrid.ClearSelection()
    End Sub

    Private Sub ResultsGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dat.Rows.Count - 1 Then
            ' Reads through DefaultView by the grid row index, assuming the grid shows the rows in
            ' view order.
            Dim rowview As DataRowView = dat.DefaultView.Item(e.RowIndex)

            ' A non-empty SNo means a product header row, shaded and bold. An empty SNo with
            ' isBold set means a TOTAL row, bold with red Particulars and Stock cells. Every other
            ' row is a plain white serial row.
            If Not rowview.Item("SNo") = String.Empty Then
                ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = SystemColors.InactiveCaption
                If CBool(rowview.Item("isBold")) = True Then
                    ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                End If
            Else
                ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White

                If CBool(rowview.Item("isBold")) = True Then
                    ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)

                    ResultsGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                    ResultsGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        Search()
    End Sub

    Private Sub convertlist()
        Dim vSNo As String = String.Empty
        Dim vParticulars As String = String.Empty
        Dim vEntryDate As String = String.Empty
        Dim vAvailableStock As String = String.Empty
        Dim vSalePrice As String = String.Empty
        Dim vMRP As String = String.Empty

        ' Clear removes the rows but keeps the columns that setdt1 added.
        dt1.Clear()
        For Each item As DataRow In dat.DefaultView.ToTable.Rows
            vSNo = item("SNo").ToString
            vParticulars = item("Particulars").ToString
            vEntryDate = item("EntryDate").ToString
            vAvailableStock = item("Stock").ToString
            vSalePrice = item("SalePrice").ToString
            vMRP = item("MRP").ToString

            ' Null or zero prices become blank cells, so header and TOTAL rows show no price. A
            ' price of 1234567.5 becomes 12,34,567.50 under en-IN N2 grouping.
            If Val(vSalePrice) > 0 Then
                vSalePrice = Val(vSalePrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Else
                vSalePrice = String.Empty
            End If
            If Val(vMRP) > 0 Then
                vMRP = Val(vMRP).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Else
                vMRP = String.Empty
            End If

            dt1.Rows.Add(vSNo, vParticulars, vEntryDate, vAvailableStock, vSalePrice, vMRP)
        Next item
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' Emptying all three filters and clicking Search reloads the full unfiltered list.
        KeywordTextBox.Text = ""
        GroupComboBox.Text = ""
        BrandComboBox.Text = ""
        SearchButton.PerformClick()
    End Sub

    Private Sub ItemwiseSerialsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub ItemwiseSerialsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The close is cancelled and the form is disabled. DoWork never reads the cancellation
        ' flag, so the load runs to its end, and RunWorkerCompleted then closes the form because
        ' isClosing is set.
        If (LoadWorker.IsBusy = True) Then
            isClosing = True
            If (LoadWorker.IsBusy = True) Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub ExportPdfButton_Click(sender As Object, e As EventArgs) Handles ExportPdfButton.Click
        ' In Lite mode the button does nothing and shows no message. The confirmation below
        ' defaults to No.
        If isLiteEdition = True Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        process_report("EXPORT")
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If isLiteEdition = True Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        process_report("PRINT")
    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If isLiteEdition = True Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        process_report("EMAIL")
    End Sub

    Private Sub process_report(action As String)
        ' dt1 holds the last completed search, so an empty result blocks every report action.
        If dt1.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The business header rows feed DataSet1, while dt1 feeds DataSet2 of the embedded report.
        dtbusinessinfo = BillingData.GetHeaderPrintData("")

        Dim rptdocument As New LocalReport
        Try
            rptdocument.DataSources.Add(New ReportDataSource("DataSet1", dtbusinessinfo))
            rptdocument.DataSources.Add(New ReportDataSource("DataSet2", dt1))

            rptdocument.ReportEmbeddedResource = "ZalvoVia.rptitemwiseserialsummary.rdlc"
            Dim rptparam(0) As ReportParameter
            rptparam(0) = New ReportParameter("documentTitle", "ITEMWISE AVAILABLE SERIALS")
            rptdocument.SetParameters(rptparam)

            Dim reportpath As String = String.Empty
            reportpath = IO.Path.Combine(IO.Path.GetTempPath(), "ZalvoVia")

            ' The temp subfolder is deleted and recreated each time, so it holds only the new
            ' file; a locked file makes Delete throw, which the Catch reports.
            If Not IO.Directory.Exists(reportpath) Then
                IO.Directory.CreateDirectory(reportpath)
            Else
                IO.Directory.Delete(reportpath, True)
                IO.Directory.CreateDirectory(reportpath)
            End If

            Dim filename As String = "Itemwise_Available_Serials.pdf"
            filepath = reportpath & "\" & filename

            ' The helper performs the print, export or email and returns a status string. A result
            ' other than the three cased values produces no message, and SUCCESS shows a message
            ' only for EXPORT.
            Dim result As String = InvoicePrinter2.HandleReportAction(action, reportpath, filename, filepath, rptdocument, "", "")

            Me.Cursor = Cursors.Default

            Select Case result
                Case "SUCCESS"
                    If action = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "FILE IN USE"
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rptdocument.Dispose()
        End Try
    End Sub

    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If isLiteEdition = True Then Exit Sub
        If dt1.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        Dim excelworkbook As New OfficeOpenXml.ExcelPackage
        Try
            Dim excelworksheet As OfficeOpenXml.ExcelWorksheet = excelworkbook.Workbook.Worksheets.Add("Itemwise Available Serials")
            ' With the header flag set, row 1 gets the Col1 to Col6 names and the data starts at
            ' row 2; those names are replaced with captions below.
            excelworksheet.Cells("A1").LoadFromDataTable(dt1, True)

            excelworksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            excelworksheet.Column(1).Width = 10
            excelworksheet.Column(2).Width = 40
            excelworksheet.Column(3).Width = 20
            excelworksheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            excelworksheet.Column(4).Width = 20
            excelworksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            excelworksheet.Column(5).Width = 20
            excelworksheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            excelworksheet.Column(6).Width = 20
            excelworksheet.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

            excelworksheet.Cells("A1").Value = "S.No."
            excelworksheet.Cells("B1").Value = "Particulars"
            excelworksheet.Cells("C1").Value = "Entry Date"
            excelworksheet.Cells("D1").Value = "Available Stock"
            excelworksheet.Cells("E1").Value = "Sale Price"
            excelworksheet.Cells("F1").Value = "MRP"

            ' A1:XFD1 spans the whole first row, up to the sheet's last column, so the header
            ' style reaches beyond column F.
            Dim headerrange As OfficeOpenXml.ExcelRange = excelworksheet.Cells("A1:XFD1")
            With headerrange
                .Style.Font.Bold = True
                .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
            End With

            Dim excelsavefileDialog As New SaveFileDialog
            excelsavefileDialog.FileName = "Itemwise_Available_Serials"
            excelsavefileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            excelsavefileDialog.FilterIndex = 1

            If excelsavefileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' File.Create creates or truncates the file before WriteAllBytes fills it; a file
                ' locked by another program makes one of these calls throw, which the Catch
                ' reports.
                Dim excelstream As IO.FileStream = IO.File.Create(excelsavefileDialog.FileName)
                excelstream.Close()
                IO.File.WriteAllBytes(excelsavefileDialog.FileName, excelworkbook.GetAsByteArray)
                excelstream.Dispose()

                Me.Cursor = Cursors.Default
                ' Opens the saved workbook with the program associated with .xlsx files.
                Process.Start(excelsavefileDialog.FileName)
            End If

            Me.Cursor = Cursors.Default

            headerrange.Dispose()
            excelworksheet.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            excelworkbook.Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ItemwiseSerialsForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Lite mode applies only in admin mode when the export role is missing: single-cell
        ' selection, clipboard copying off and the export buttons disabled through isLiteEdition.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                isLiteEdition = True

                HelpToolTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
