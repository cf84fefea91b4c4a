' Builds an item-wise sales report for a date range and a keyword matched against item names,
' shows it in a grid, and exports it as PDF, print, email or Excel. A search copies the keyword
' and dates from the controls into fields. SearchWorker then queries the invoice lines on a
' background thread and groups them into printingdt, with a heading row, detail rows and a TOTAL
' row per item. It also flattens that table into the string table dtExport. The completion handler
' binds printingdt to ResultsGrid and fills the total, count and average labels. Every export path
' reads only dtExport, so each refuses to run while the worker is busy or while dtExport has no
' rows.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml.Style
Imports OfficeOpenXml

Public Class ItemSaleSummaryForm

#Region "GLOBAL VARIABLES"
    ''' <summary>
    ''' Read once when the form is created; DoWork opens a fresh connection from it on every search.
    ''' </summary>
    Dim ReadConString As String = BillingData.GetConnectionString()
    Dim SQLConnection As SqlCeConnection = New SqlCeConnection(ReadConString)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, used only for the placeholder text the summary labels
    ''' show while a search runs.
    ''' </summary>
    Dim indcurrencysymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol

    ''' <summary>
    ''' Raw joined rows from the last query; its row count decides whether the grid or the
    ''' no-records image is shown.
    ''' </summary>
    Private qrydt As DataTable
    ''' <summary>
    ''' Flat table of ten string columns that feeds both the PDF report and the Excel sheet;
    ''' GetSalesData refills it after each search, and a failed search clears it.
    ''' </summary>
    Dim dtExport As New DataTable
    ''' <summary>
    ''' Grid source recreated for each search by CreateDataTable; its SNo and isBold columns tell
    ''' heading, detail and TOTAL rows apart for styling and export.
    ''' </summary>
    Private printingdt As DataTable
    ''' <summary>
    ''' Set when the form is asked to close during a search, so the completion handler closes it
    ''' once the worker ends.
    ''' </summary>
    Private IsExitCalled As Boolean = False
    ''' <summary>
    ''' Trimmed keyword captured on the UI thread, so the worker never reads the text box.
    ''' </summary>
    Private strLastSearchKeyword As String = String.Empty
    ''' <summary>
    ''' Date parts of the pickers, captured before the worker starts and reused in report titles and
    ''' file names.
    ''' </summary>
    Private FromDate, ToDate As Date
    ''' <summary>
    ''' Number of item groups (heading rows) in the last result; it is the divisor of the average.
    ''' </summary>
    Private intTotalCount As Integer = 0
    ''' <summary>
    ''' Sum of every detail row's computed amount in the last result, across all item groups.
    ''' </summary>
    Private decTotal As Decimal = 0.0
    ''' <summary>
    ''' Set by the Shown handler when export rights are missing; each of the four export handlers
    ''' checks it and returns without a message.
    ''' </summary>
    Dim IsExportationRestricted As Boolean = False

    ''' <summary>
    ''' Organisation header rows bound to the report's DataSet1.
    ''' </summary>
    Dim dtOrgNameAdd As New DataTable
    ''' <summary>
    ''' Full path of the last PDF built in the temporary folder.
    ''' </summary>
    Dim rptFileName As String = String.Empty

#End Region

#Region "FORM EVENTS AND CUSTOM FUNCTIONS"
    ''' <summary>
    ''' Runs the gate checks before any setup, so a refused user never triggers a query; then
    ''' defaults the range to the last seven days and starts the first search.
    ''' </summary>
    Private Sub ItemSaleSummaryForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' When AccessControl.IsAdminMode is true, the form closes with the upgrade notice before
        ' anything else runs.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show(
                "This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.",
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Check for User Permission
        If UserRights.IsAllowed("itemwise_sale_summary_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ' FromDate and ToDate are set here as well, but BackgroundSearchExecute captures them
        ' again before querying.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        FromDate = FromDatePicker.Value.Date
        ToDate = ToDatePicker.Value.Date

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False

        ' Must run before the first search, because GetSalesData adds ten-value rows to dtExport
        ' from the worker. It is called only here, since adding the columns a second time would
        ' fail on duplicate names.
        InitializeExportTable()        'Initialize Table for Export
        BackgroundSearchExecute()

    End Sub

    ''' <summary>
    ''' Generic names in the order GetSalesData supplies values: serial, particulars, invoice
    ''' number, date, quantity, unit price, discount, tax, cess and amount. The Excel export
    ''' replaces the resulting header row with captions.
    ''' </summary>
    Private Sub InitializeExportTable()
        dtExport.Columns.Add("Col1", GetType(String))
        dtExport.Columns.Add("Col2", GetType(String))
        dtExport.Columns.Add("Col3", GetType(String))
        dtExport.Columns.Add("Col4", GetType(String))
        dtExport.Columns.Add("Col5", GetType(String))
        dtExport.Columns.Add("Col6", GetType(String))
        dtExport.Columns.Add("Col7", GetType(String))
        dtExport.Columns.Add("Col8", GetType(String))
        dtExport.Columns.Add("Col9", GetType(String))
        dtExport.Columns.Add("Col10", GetType(String))
    End Sub

    ''' <summary>
    ''' A new table for each search gives the grid a fresh DataSource. UnitPrice and Amount are
    ''' Decimal so the en-IN format provider set in the completion handler applies to them, and
    ''' heading rows can leave them as Nothing. isBold and ItemName are helper columns that the grid
    ''' hides.
    ''' </summary>
    Private Sub CreateDataTable()
        printingdt = New DataTable
        printingdt.Columns.Add("SNo", GetType(String))
        printingdt.Columns.Add("Particulars", GetType(String))
        printingdt.Columns.Add("InvoiceNo", GetType(String))
        printingdt.Columns.Add("TranDate", GetType(String))
        printingdt.Columns.Add("Qty", GetType(String))
        printingdt.Columns.Add("UnitPrice", GetType(Decimal))
        printingdt.Columns.Add("Discount", GetType(String))
        printingdt.Columns.Add("Tax", GetType(String))
        printingdt.Columns.Add("Cess", GetType(String))
        printingdt.Columns.Add("Amount", GetType(Decimal))
        printingdt.Columns.Add("isBold", GetType(Boolean))
        printingdt.Columns.Add("ItemName", GetType(String))
    End Sub

    ''' <summary>
    ''' Starts a search only when none is running; otherwise the user is asked to retry. Inputs are
    ''' copied into fields here on the UI thread because DoWork reads the fields, not the controls.
    ''' printingdt is recreated before the worker starts so DoWork always has a table to fill.
    ''' </summary>
    Private Sub BackgroundSearchExecute()
        If SearchWorker.IsBusy <> True Then
            ' The labels are reset first; the average label keeps this text when the search finds
            ' no items.
            Me.TotalLabel.Text = indcurrencysymbol & "0.00"
            Me.ItemCountLabel.Text = "Item Count : 0"
            Me.AverageSaleLabel.Text = "Avg. Item Sale : " & indcurrencysymbol & " 0.00"

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False

            strLastSearchKeyword = Trim(KeywordTextBox.Text)
            CreateDataTable()
            FromDate = FromDatePicker.Value.Date
            ToDate = ToDatePicker.Value.Date

            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It fills qrydt from the join of sale invoices and their lines,
    ''' skipping deleted rows on both sides. It then walks those rows, already sorted by item name,
    ''' to build printingdt and the running totals, and finally flattens the result into dtExport.
    ''' Any exception here reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork

        Using SQLConnection As New SqlCeConnection(ReadConString)
            ' Both ends of the date range are inclusive. The keyword is wrapped in % so it matches
            ' anywhere in the item name, and an empty keyword matches every item name. Sorting by
            ' ItemName lets the loop below spot a new item just by comparing each row with the
            ' previous one.
            Using SQLComman As SqlCeCommand = New SqlCeCommand("SELECT S.Id, S.InvoiceNo, S.TranDate, S.ClientName, S.MobileNo, SP.ItemName, SP.Qty, SP.SalePrice, SP.Discount, SP.Amount, SP.IGSTRate, SP.CessRate, SP.UIQty from SaleInvoices S, SaleInvoiceParticulars SP WHERE S.Deleted = 0 and SP.Deleted = 0 and S.Id = SP.InvTranId and S.TranDate >= @FromDate and S.TranDate <= @ToDate and SP.ItemName like @SearchKeyword Order By SP.ItemName ASC", SQLConnection)
                SQLComman.Parameters.AddWithValue("SearchKeyword", "%" & strLastSearchKeyword & "%")
                SQLComman.Parameters.AddWithValue("FromDate", FromDate)
                SQLComman.Parameters.AddWithValue("ToDate", ToDate)
                Using oAdp = New SqlCeDataAdapter(SQLComman)
                    qrydt = New DataTable
                    oAdp.Fill(qrydt)
                End Using
            End Using
        End Using

        ' Totals are reset here rather than in BackgroundSearchExecute, so they are rebuilt
        ' together with the rows they summarise.
        printingdt.Clear()
        decTotal = 0.0
        intTotalCount = 0

        ''********************************************Sales Listing

        Dim intNewItem As Integer = 0
        Dim intItemSerial As Integer = 1
        Dim decQty As Decimal = 0
        Dim decUnitQty As Decimal = 0
        Dim decAmount As Decimal = 0
        Dim strDiscountRate As String = String.Empty
        Dim strTaxRate As String = String.Empty
        Dim strCessRate As String = String.Empty
        Dim decCalc As Decimal = 0
        Dim decNetAmount As Decimal = 0
        Dim decItemQty As Decimal = 0
        Dim decItemTotal As Decimal = 0
        ' Counts down the rows still to process. The row that brings it to zero appends the final
        ' TOTAL, which no later heading would otherwise write.
        Dim intRowsLeft As Integer = qrydt.Rows.Count
        Dim strTax As String = String.Empty
        Dim strCess As String = String.Empty
        Dim strDiscount As String = String.Empty
        ' Holds the item name of the last heading written; a row with a different name starts a
        ' new group.
        Dim strPreviousItem As String = String.Empty

        For Each oDataRow As DataRow In qrydt.Rows

            If strPreviousItem = oDataRow("ItemName") Then
                intNewItem = 0
            Else
                intNewItem = -1
            End If

            ' New item: close the previous group, write a heading, then treat this row as the
            ' first detail of the new group. The closing TOTAL is skipped for the first group
            ' because intItemSerial stays 1 until the first heading is written.
            If intNewItem < 0 Then

                'Close the previous item with its total row
                If intItemSerial <> 1 Then
                    ' TOTAL rows leave SNo empty and set isBold. CellFormatting and GetSalesData
                    ' use this to tell them from headings, which carry a serial, and from details,
                    ' which are not bold.
                    printingdt.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(decItemQty), Nothing, String.Empty, String.Empty, String.Empty, decItemTotal, True, oDataRow("ItemName"))
                    decItemTotal = 0
                    decItemQty = 0
                End If

                'Item heading row
                printingdt.Rows.Add(intItemSerial, oDataRow("ItemName"), String.Empty, String.Empty, String.Empty, Nothing, String.Empty, String.Empty, String.Empty, Nothing, True, oDataRow("ItemName"))
                ' Headings are numbered 1, 2, 3 and so on. For rows ordered A, A, B, the table
                ' becomes: 1 A, detail, detail, TOTAL, 2 B, detail, TOTAL.
                intItemSerial += 1
                intTotalCount += 1
                strPreviousItem = oDataRow("ItemName").ToString

                ' When UIQty is not null it replaces Qty as the quantity used for the amount and
                ' for the group quantity.
                decQty = Val(oDataRow("Qty").ToString)
                If Not oDataRow("UIQty") Is DBNull.Value Then
                    decUnitQty = Val(oDataRow("UIQty").ToString)
                Else
                    decUnitQty = decQty
                End If

                ' Val reads the leading number of each text value, so a null rate (empty text) or
                ' a non-numeric rate becomes 0 and adds nothing.
                decAmount = Val(oDataRow("SalePrice").ToString)
                strDiscountRate = Val(oDataRow("Discount").ToString)
                strTaxRate = Val(oDataRow("IGSTRate").ToString)
                strCessRate = Val(oDataRow("CessRate").ToString)

                ' The discount comes off the sale price first. Tax is then added on the discounted
                ' price, and cess on that same discounted net rather than on the taxed figure,
                ' before multiplying by the quantity. Example: price 100, discount 10, tax 18,
                ' cess 1 and quantity 2 give 90, plus 16.2, plus 0.9, so 107.1 × 2 = 214.2.
                decCalc = decAmount * Val(strDiscountRate) / 100
                decAmount = decAmount - decCalc
                decNetAmount = decAmount
                decCalc = decAmount * Val(strTaxRate) / 100
                decAmount = decAmount + decCalc
                decCalc = decNetAmount * Val(strCessRate) / 100
                decAmount = decAmount + decCalc
                decAmount = decAmount * decUnitQty

                ' The first detail row starts the group's quantity and amount totals, while the
                ' grand total keeps accumulating across groups.
                decItemQty = decUnitQty
                decItemTotal = decAmount
                decTotal += decAmount

                ' A displayed rate is the stored text with a percent sign, so 18 shows as 18%; a
                ' null or empty value shows nothing.
                If Not oDataRow("CessRate") Is DBNull.Value Then
                    If oDataRow("CessRate") = "" Then
                        strCess = String.Empty
                    Else
                        strCess = oDataRow("CessRate").ToString & "%"
                    End If
                Else
                    strCess = String.Empty
                End If

                If Not oDataRow("IGSTRate") Is DBNull.Value Then
                    If oDataRow("IGSTRate") = "" Then
                        strTax = String.Empty
                    Else
                        strTax = oDataRow("IGSTRate").ToString & "%"
                    End If
                Else
                    strTax = String.Empty
                End If

                If Not oDataRow("Discount") Is DBNull.Value Then
                    If oDataRow("Discount") = "" Then
                        strDiscount = String.Empty
                    Else
                        strDiscount = oDataRow("Discount").ToString & "%"
                    End If
                Else
                    strDiscount = String.Empty
                End If

                ' Detail rows leave SNo empty and isBold false. The unit price shown is the stored
                ' sale price before discount and tax. The amount is rounded to two places only for
                ' display, while the totals keep the unrounded figure.
                printingdt.Rows.Add(String.Empty, oDataRow("ClientName").ToString, oDataRow("InvoiceNo").ToString, Format(oDataRow("TranDate"), "dd-MMM-yy"), decUnitQty, oDataRow("SalePrice").ToString, strDiscount, strTax, strCess, Math.Round(decAmount, 2), False, String.Empty)

                intRowsLeft -= 1
                If intRowsLeft = 0 Then
                    printingdt.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(decItemQty), Nothing, String.Empty, String.Empty, String.Empty, decItemTotal, True, oDataRow("ItemName"))
                End If

            Else

                ' Same item as the previous row: the amount is computed exactly as in the new-item
                ' branch, but it is added to the running group totals instead of starting them.
                decQty = Val(oDataRow("Qty").ToString)
                If Not oDataRow("UIQty") Is DBNull.Value Then
                    decUnitQty = Val(oDataRow("UIQty").ToString)
                Else
                    decUnitQty = decQty
                End If

                decAmount = Val(oDataRow("SalePrice").ToString)
                strDiscountRate = Val(oDataRow("Discount").ToString)
                strTaxRate = Val(oDataRow("IGSTRate").ToString)
                strCessRate = Val(oDataRow("CessRate").ToString)

                decCalc = decAmount * Val(strDiscountRate) / 100
                decAmount = decAmount - decCalc
                decNetAmount = decAmount
                decCalc = decAmount * Val(strTaxRate) / 100
                decAmount = decAmount + decCalc
                decCalc = decNetAmount * Val(strCessRate) / 100
                decAmount = decAmount + decCalc
                decAmount = decAmount * decUnitQty

                decItemQty = decItemQty + decUnitQty
                decItemTotal = decItemTotal + decAmount
                decTotal += decAmount

                If Not oDataRow("CessRate") Is DBNull.Value Then
                    If oDataRow("CessRate") = "" Then
                        strCess = String.Empty
                    Else
                        strCess = oDataRow("CessRate").ToString & "%"
                    End If
                Else
                    strCess = String.Empty
                End If

                If Not oDataRow("IGSTRate") Is DBNull.Value Then
                    If oDataRow("IGSTRate") = "" Then
                        strTax = String.Empty
                    Else
                        strTax = oDataRow("IGSTRate").ToString & "%"
                    End If
                Else
                    strTax = String.Empty
                End If

                If Not oDataRow("Discount") Is DBNull.Value Then
                    If oDataRow("Discount") = "" Then
                        strDiscount = String.Empty
                    Else
                        strDiscount = oDataRow("Discount").ToString & "%"
                    End If
                Else
                    strDiscount = String.Empty
                End If

                printingdt.Rows.Add(String.Empty, oDataRow("ClientName").ToString, oDataRow("InvoiceNo").ToString, Format(oDataRow("TranDate"), "dd-MMM-yy"), decUnitQty, oDataRow("SalePrice").ToString, strDiscount, strTax, strCess, Math.Round(decAmount, 2), False, String.Empty)

                intRowsLeft -= 1
                ' When the last row continues an existing group, this closes that group in the
                ' same way.
                If intRowsLeft = 0 Then
                    printingdt.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(decItemQty), Nothing, String.Empty, String.Empty, String.Empty, decItemTotal, True, oDataRow("ItemName"))
                End If

            End If

        Next

        ' Flattening runs here on the worker, so dtExport is filled before the completion handler
        ' shows the grid; it reads printingdt through its default view.
        GetSalesData()

    End Sub


    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. A pending close takes priority over everything
    ''' else. On an error the export table is emptied so stale rows cannot be printed or exported.
    ''' Only otherwise is the grid bound and the summary labels filled.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        If IsExitCalled Then Me.Close() : IsExitCalled = False : Exit Sub

        If e.Error IsNot Nothing Then
            dtExport.Clear()
            LoadingImage.Visible = False
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        LoadingImage.Visible = False

        ' The indexes follow printingdt's column order: 5 is UnitPrice and 9 is Amount, the two
        ' Decimal columns, which are formatted with the en-IN culture.
        ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(9).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ResultsGrid.RowTemplate.Height = 30
        ResultsGrid.DataSource = printingdt
        ResultsGrid.ClearSelection()

        ' 10 and 11 are isBold and ItemName, kept only for row styling and grouping.
        ResultsGrid.Columns(10).Visible = False
        ResultsGrid.Columns(11).Visible = False

        ' Emptiness is judged on the raw query rows; any query row produces at least a heading, a
        ' detail and a TOTAL row.
        If qrydt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If

        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & decTotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        ItemCountLabel.Text = "Item Count : " & intTotalCount

        If intTotalCount > 0 Then
            ' The average is per item group, not per invoice line: amounts of 214.2 and 300 across
            ' two items give 257.10. The guard avoids dividing by zero, and with no items the
            ' label keeps its reset text.
            Dim decAvg As Decimal = Math.Round(decTotal / intTotalCount, 2)
            AverageSaleLabel.Text = "Avg. Item Sale : " & Defaults.CurrencySymbol & " " & decAvg.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If

    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        BackgroundSearchExecute()
    End Sub

    ''' <summary>
    ''' Styles each row from its printingdt values. Rows with a serial (headings) get the
    ''' InactiveCaption background, and bold if flagged. Rows without a serial are white, and a bold
    ''' one among them is a TOTAL row whose Particulars, Qty and Amount cells turn red. The range
    ''' check keeps the row index within printingdt's default view.
    ''' </summary>
    Private Sub ResultsGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= printingdt.Rows.Count - 1 Then
            Dim oDataRowView As DataRowView = printingdt.DefaultView.Item(e.RowIndex)

            If Not oDataRowView("SNo") = String.Empty Then

                ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = SystemColors.InactiveCaption

                If oDataRowView("isBold") Then
                    ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                End If
            Else

                ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White

                If oDataRowView("isBold") Then
                    ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)

                    ResultsGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                    ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
                    ResultsGrid.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Red
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies each printingdt row into dtExport as text. Headings keep serial and name but get no
    ''' price or amount. Details get unit price and amount as en-IN numbers with two decimals. TOTAL
    ''' rows get their quantity and amount but no unit price. dtExport is cleared first, so it holds
    ''' only the latest search.
    ''' </summary>
    Private Sub GetSalesData()

        'Tovariables
        Dim toHsn, toname, toinvnum, todt, toqty, tounitprice, todisc, totax, tocess, toamount As String

        toHsn = String.Empty
        toname = String.Empty
        toinvnum = String.Empty
        todt = String.Empty
        toqty = String.Empty
        tounitprice = String.Empty
        todisc = String.Empty
        totax = String.Empty
        tocess = String.Empty
        toamount = String.Empty

        dtExport.Clear()

        For Each oRowView As DataRow In printingdt.DefaultView.ToTable.Rows

            toHsn = oRowView("SNo").ToString
            toname = oRowView("Particulars").ToString

            toinvnum = oRowView("InvoiceNo").ToString
            todt = oRowView("TranDate").ToString
            toqty = oRowView("Qty").ToString

            ' An empty serial marks a detail or TOTAL row; only details, whose name is not TOTAL,
            ' show a unit price.
            If toHsn = String.Empty Then

                If toname = "TOTAL" Then
                    tounitprice = String.Empty
                Else
                    tounitprice = Val(oRowView("UnitPrice").ToString).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If

            Else
                tounitprice = String.Empty
            End If

            todisc = oRowView("Discount").ToString
            totax = oRowView("Tax").ToString
            tocess = oRowView("Cess").ToString

            If toHsn = String.Empty Then
                ' Val reads the stored amount, so 214.2 becomes 214.20; headings get an empty cell
                ' instead.
                toamount = Val(oRowView("Amount").ToString).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Else
                toamount = String.Empty
            End If

            dtExport.Rows.Add(toHsn, toname, toinvnum, todt, toqty, tounitprice, todisc, totax, tocess, toamount)

        Next

    End Sub
#End Region

#Region "KEYBOARD EVENTS ON FORM CONTROLS"
    ''' <summary>
    ''' Each quick-range label sets both pickers and clicks Search, so the new range goes through
    ''' the same capture and busy check as a manual search.
    ''' </summary>
    Private Sub TodayLabel_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        Me.FromDatePicker.Value = Now
        Me.ToDatePicker.Value = Now
        Me.SearchButton.PerformClick()

    End Sub


    Private Sub YesterdayLabel_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        Me.FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        Me.ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        Me.SearchButton.PerformClick()

    End Sub

    Private Sub Last7DaysLabel_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        Me.FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        Me.ToDatePicker.Value = Now
        Me.SearchButton.PerformClick()

    End Sub

    Private Sub Last30DaysLabel_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        Me.FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        Me.ToDatePicker.Value = Now
        Me.SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Restores the default seven-day range with no keyword before searching again.
    ''' </summary>
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        KeywordTextBox.Text = String.Empty
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        FromDate = FromDatePicker.Value.Date
        ToDate = ToDatePicker.Value.Date
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' If a search is running, FormClosing defers the close that Escape requests.
    ''' </summary>
    Private Sub ItemSaleSummaryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A close requested mid-search is cancelled and the form disabled. IsExitCalled makes
    ''' RunWorkerCompleted close the form once the worker finishes, so the completion handler still
    ''' runs on an open form.
    ''' </summary>
    Private Sub ItemSaleSummaryForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SearchWorker.IsBusy Then
            IsExitCalled = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in the keyword box runs the same search as the button.
    ''' </summary>
    Private Sub KeywordTextBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub
#End Region
    ''' <summary>
    ''' PDF, print and email share ExportPrint_new and differ only in the mode string. Each asks for
    ''' confirmation with No as the default button, and does nothing when export is restricted.
    ''' </summary>
    Private Sub PdfExportIcon_Click(sender As Object, e As EventArgs) Handles PdfExportIcon.Click
        If Not IsExportationRestricted Then
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            ExportPrint_new("EXPORT")
        End If
    End Sub

    Private Sub PrintIcon_Click(sender As Object, e As EventArgs) Handles PrintIcon.Click
        If Not IsExportationRestricted Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
            ExportPrint_new("PRINT")
        End If
    End Sub

    Private Sub EmailIcon_Click(sender As Object, e As EventArgs) Handles EmailIcon.Click
        If Not IsExportationRestricted Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
            ExportPrint_new("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' Builds a local report from the organisation header and dtExport, then passes it with the
    ''' mode string to InvoicePrinter2.HandleReportAction, which returns a status string. It refuses
    ''' to run during a search or when dtExport is empty, because dtExport would then be mid-refill
    ''' or have nothing to show.
    ''' </summary>
    Private Sub ExportPrint_new(ByVal PrronExport As String)

        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If dtExport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'STEP-1 GET ORGANIZATION NAME ADDRESS AND OTHER DETAILS

        dtOrgNameAdd = BillingData.GetHeaderPrintData("")

        'Step-2 DEFINE NEW LOCAL REPORT / REPORTVIEWER

        Dim GLBrsLocalReport As New LocalReport

        Try
            'STEP-3 BIND DATASET1 FROM RDLC PAGE WITH THE DATATABLE CONTAINING ORGANIZATION NAME AND ADDRESS
            'Also Dataset2 from Rdlc is bound with the datatable containing PARTICULARS and TOTAL DATA

            GLBrsLocalReport.DataSources.Add(New ReportDataSource("DataSet1", dtOrgNameAdd))
            ' The data source names must match those the embedded report definition declares;
            ' DataSet2 is the flattened string table, not printingdt.
            GLBrsLocalReport.DataSources.Add(New ReportDataSource("DataSet2", dtExport))

            GLBrsLocalReport.ReportEmbeddedResource = "ZalvoVia.rptclientwisesalessummary.rdlc"

            'STEP-4 DEFINE ARRAY WITH RDLC FIELD NAME AND DATAVALUE(DATATYPE STRING) TO BE PASSED THROUGH SEPERATE FIELDS AND ASSIGN VALUE TO THEM
            Dim arrParam(1) As ReportParameter   'Creating Array of 2 paramters
            ' Report parameters are matched by name, so their order in the array does not matter,
            ' but the names must exist in the report definition.
            Dim reportParameter2 As New ReportParameter("documentTitle", "ITEMWISE SALE SUMMARY")
            Dim reportParameter3 As New ReportParameter("timePeriod", ("From " & Format(FromDate, "dd-MM-yyyy") & " to " & Format(ToDate, "dd-MM-yyyy")))

            'STEP-5 ASSIGN ARRAY OBJECT TO RSREPORTVIEWER PARAMETERS WHICH CAN BE FURTHER READ FROM RDLC PAGE
            arrParam(0) = reportParameter3
            arrParam(1) = reportParameter2

            GLBrsLocalReport.SetParameters(arrParam)    'ASSIGNING ARRAY OF PARAMETERS

            'STEP-6 DEFINE DIRECTORY PATH TO CREATE TEMP PATH FOR EMAIL OR EXPORT AND CREATE THE PDF
            Dim rsTempPath As String = String.Empty
            Dim rsPDFFilename, rsPDFFilename_from, rsPDFFilename_to As String

            ' The temporary folder is deleted with its contents and recreated on every run, so
            ' files from earlier runs are removed.
            rsTempPath = Path.Combine(Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(rsTempPath) Then
                Directory.CreateDirectory(rsTempPath)
            Else
                Directory.Delete(rsTempPath, True)
                Directory.CreateDirectory(rsTempPath)
            End If

            ' Dashes become underscores, so the file is named
            ' Itemwise_Sale_Summary_<from>_to_<to>.pdf with dd_MM_yyyy dates.
            rsPDFFilename_from = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
            rsPDFFilename_to = Format(ToDate, "dd-MM-yyyy").Replace("-", "_")

            rsPDFFilename = "Itemwise_Sale_Summary_" & rsPDFFilename_from & "_to_" & rsPDFFilename_to & ".pdf"

            rptFileName = rsTempPath & "\" & rsPDFFilename

            Dim PDFsuccess As String = InvoicePrinter2.HandleReportAction(PrronExport, rsTempPath, rsPDFFilename, rptFileName, GLBrsLocalReport, "", "")

            Cursor = Cursors.Default

            ' Only an export success is announced here; print and email successes show no message,
            ' and neither does a status not listed below.
            Select Case PDFsuccess
                Case "SUCCESS"
                    Select Case PrronExport
                        Case "EXPORT"
                            MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Select

                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Case "FILE IN USE"
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Select

        Catch ex As Exception
            ' Any failure while building the report gets a generic message; the Finally disposes
            ' the report in every case.
            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            GLBrsLocalReport.Dispose()
        End Try

    End Sub

#Region "EXPORT TO EXCEL"

    ''' <summary>
    ''' Builds the sheet in memory from dtExport and writes it only if the user picks a file. The
    ''' same restriction, busy and empty checks as the report path come first.
    ''' </summary>
    Private Sub ExcelExportIcon_Click(sender As Object, e As EventArgs) Handles ExcelExportIcon.Click

        If IsExportationRestricted Then Exit Sub

        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If dtExport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim reply As DialogResult
        reply = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If reply = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim pk As ExcelPackage = Nothing
        Try
            pk = New ExcelPackage()
            Dim oworksheet As ExcelWorksheet
            oworksheet = pk.Workbook.Worksheets.Add("Itemwise Sale Summary")

            ' Loading with headers writes Col1 to Col10 into row 1 and the data from row 2; the
            ' captions below replace those header cells.
            oworksheet.Cells("A1").LoadFromDataTable(dtExport, True)
            oworksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
            oworksheet.Column(1).Width = 10 'Set width for Column 1
            oworksheet.Column(2).Width = 40 'Set width for Column 2
            oworksheet.Column(3).Width = 20 'Set width for Column 3
            oworksheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            oworksheet.Column(4).Width = 20 'Set width for Column 4
            oworksheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            oworksheet.Column(5).Width = 10 'Set width for Column 5
            oworksheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            oworksheet.Column(6).Width = 15 'Set width for Column 6
            oworksheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            oworksheet.Column(7).Width = 10 'Set width for Column 7
            oworksheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            oworksheet.Column(8).Width = 10 'Set width for Column 8
            oworksheet.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            oworksheet.Column(9).Width = 10 'Set width for Column 9
            oworksheet.Column(9).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            oworksheet.Column(10).Width = 20 'Set width for Column 10
            oworksheet.Column(10).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            oworksheet.Cells("A1").Value = "S.No."
            oworksheet.Cells("B1").Value = "Particulars"
            oworksheet.Cells("C1").Value = "Invoice No."
            oworksheet.Cells("D1").Value = "Date"
            oworksheet.Cells("E1").Value = "Quantity"
            oworksheet.Cells("F1").Value = "Unit Price"
            oworksheet.Cells("G1").Value = "Discount"
            oworksheet.Cells("H1").Value = "Tax"
            oworksheet.Cells("I1").Value = "Cess"
            oworksheet.Cells("J1").Value = "Amount"

            'Create Headings
            Dim oHeaderRange As ExcelRange = oworksheet.Cells("A1:XFD1")
            ' A1:XFD1 runs to the last column a worksheet can have, so the heading style covers
            ' the whole first row.
            With oHeaderRange
                .Style.Font.Bold = True
                .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                .Style.Fill.PatternType = ExcelFillStyle.Solid
                .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
            End With
            'End of Create Headings

            Dim saveFile As SaveFileDialog = New SaveFileDialog()

            Dim FromDateExcel As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim ToDateExcel As String = Format(ToDate, "dd-MM-yyyy").Replace("-", "_")

            ' The default name follows the PDF pattern without an extension; the selected filter
            ' supplies .xlsx.
            saveFile.FileName = "Itemwise_Sale_Summary_" & FromDateExcel & "_to_" & ToDateExcel
            saveFile.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveFile.FilterIndex = 1

            If saveFile.ShowDialog() = DialogResult.OK Then

                ' The file is created and closed first, then overwritten with the package bytes;
                ' Process.Start then opens it with the program associated with its extension.
                Dim theStream = File.Create(saveFile.FileName)
                theStream.Close()
                File.WriteAllBytes(saveFile.FileName, pk.GetAsByteArray())
                theStream.Dispose()

                Cursor = Cursors.Default
                Process.Start(saveFile.FileName)

            End If

            Cursor = Cursors.Default
            oHeaderRange.Dispose()
            oworksheet.Dispose()

        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The package is disposed whether the save succeeded, was skipped or failed.
            If pk IsNot Nothing Then pk.Dispose()
        End Try

        Cursor = Cursors.Default

    End Sub
#End Region

    ''' <summary>
    ''' Export restriction is decided once the form is shown. When AccessControl.IsAdminMode is true
    ''' and the report.export role check fails, the grid is limited to single-cell selection with
    ''' clipboard copy disabled. IsExportationRestricted then makes every export handler return
    ''' early, and the icons get tooltips.
    ''' </summary>
    Private Sub ItemSaleSummaryForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If AccessControl.IsAdminMode Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                IsExportationRestricted = True
                HelpToolTip.SetToolTip(ExcelExportIcon, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PdfExportIcon, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(EmailIcon, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PrintIcon, "This feature is not available in the Lite Edition.")
            End If
        End If

    End Sub
End Class
