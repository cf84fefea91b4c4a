' Builds a report of client sales over a date range, grouped by client account, from sale invoices
' and their item lines in a local SQL Server Compact database. A search starts on the UI thread,
' runs the query and grouping on a background worker into dtExport, and returns to the completion
' handler. That handler flattens dtExport into the all-string table dt and binds dtExport to the
' grid. dt then feeds the PDF, print, email and Excel outputs, so those outputs reflect only the
' most recently completed search. Header rows, item rows and TOTAL rows share one table and are
' told apart by the SNo, Particulars and isBold columns.
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Data.SqlServerCe
Imports System.Globalization

''' <summary>
''' Form state is shared between the UI thread and the search worker. The filter fields are captured
''' before the worker starts, and the result tables are read only after it completes.
''' </summary>
Public Class ClientwiseSaleSummaryForm
    Private mconnectionstring As String = BillingData.GetConnectionString()
    Private cn As New SqlCeConnection(mconnectionstring)
    ''' <summary>
    ''' Currency symbol taken from the en-IN culture. It is used only for the zeroed placeholder
    ''' labels shown while a search runs; final totals use Defaults.CurrencySymbol.
    ''' </summary>
    Private mcurrencysymbol As String = System.Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Raw joined invoice and item rows returned by the latest query. It is replaced on every
    ''' search, and its row count decides whether the grid or the no-records image is shown.
    ''' </summary>
    Private dsHistory As DataTable
    ''' <summary>
    ''' Flat, display-ready copy of dtExport with ten string columns (Col1 to Col10). It is the only
    ''' table given to the report and Excel exports, and it is cleared and refilled by EvaluateData
    ''' after each search.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' Grid data source built by the worker. It holds client header rows, item rows and TOTAL rows
    ''' in display order, plus the hidden isBold and AccountId columns.
    ''' </summary>
    Private dtExport As DataTable
    ''' <summary>
    ''' Set when the user tries to close while the worker is busy, so the completion handler knows
    ''' to finish the close instead of showing results.
    ''' </summary>
    Private isFormClosing As Boolean = False
    Private mSearchTerm As String = String.Empty
    Private mFromDate As DateTime
    Private mToDate As DateTime
    ''' <summary>
    ''' Count of distinct client accounts found in the last search. It is the divisor for the
    ''' average-sale label.
    ''' </summary>
    Private mClientCounter As Integer = 0
    ''' <summary>
    ''' Grand total of every computed line amount in the last search, unrounded until display.
    ''' </summary>
    Private mTotal As Decimal = 0
    ''' <summary>
    ''' Used as a set of AccountIds already seen during grouping. Key and value are the same string,
    ''' and only ContainsKey is read.
    ''' </summary>
    Private ClientAccountWise As New Dictionary(Of String, String)()
    ''' <summary>
    ''' When True, the print, PDF, email and Excel handlers return without doing anything. It is set
    ''' only in EvaluationControls.
    ''' </summary>
    Private isEvalBlocked As Boolean = False
    Private companydetails As New DataTable
    Private mAttachmentFileNamewithPath As String = String.Empty
    ''' <summary>
    ''' One shared bold font instance, reused by every CellFormatting call instead of creating a new
    ''' Font per cell.
    ''' </summary>
    Private Shared ReadOnly mBoldFont As New Font("Segoe UI", 9, FontStyle.Bold)

    ''' <summary>
    ''' Checks the mode and the view right first, then defaults the range to the last seven days and
    ''' starts the first search automatically.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Users without the View right for this report see the denial message, and the form closes
        ' before any columns are created or a search is started.
        If Not UserRights.IsAllowed("customerwise_sale_summary_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        mFromDate = FromDatePicker.Value.Date
        mToDate = ToDatePicker.Value.Date

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False
        ' CreateColumns must run exactly once per form instance, because adding a column name that
        ' already exists to a DataTable throws.
        CreateColumns()
        BeginSearch()

    End Sub

    ''' <summary>
    ''' Defines the ten generic string columns of dt. They map position for position onto dtExport's
    ''' first ten columns, and the report dataset and Excel sheet rely on these names and this
    ''' order.
    ''' </summary>
    Private Sub CreateColumns()

        dt.Columns.Add("Col1", GetType(String))
        dt.Columns.Add("Col2", GetType(String))
        dt.Columns.Add("Col3", GetType(String))
        dt.Columns.Add("Col4", GetType(String))
        dt.Columns.Add("Col5", GetType(String))
        dt.Columns.Add("Col6", GetType(String))
        dt.Columns.Add("Col7", GetType(String))
        dt.Columns.Add("Col8", GetType(String))
        dt.Columns.Add("Col9", GetType(String))
        dt.Columns.Add("Col10", GetType(String))


    End Sub

    ''' <summary>
    ''' Builds a fresh dtExport for each search. UnitPrice and Amount are Decimal so the grid can
    ''' format them with the en-IN provider. isBold marks header and TOTAL rows, and AccountId tags
    ''' header and TOTAL rows.
    ''' </summary>
    Private Sub CreateNewDataTable()

        dtExport = New DataTable
        dtExport.Columns.Add("SNo", GetType(String))
        dtExport.Columns.Add("Particulars", GetType(String))
        dtExport.Columns.Add("InvoiceNo", GetType(String))
        dtExport.Columns.Add("TranDate", GetType(String))
        dtExport.Columns.Add("Qty", GetType(String))
        dtExport.Columns.Add("UnitPrice", GetType(Decimal))
        dtExport.Columns.Add("Discount", GetType(String))
        dtExport.Columns.Add("Tax", GetType(String))
        dtExport.Columns.Add("Cess", GetType(String))
        dtExport.Columns.Add("Amount", GetType(Decimal))
        dtExport.Columns.Add("isBold", GetType(Boolean))
        dtExport.Columns.Add("AccountId", GetType(String))

    End Sub

    ''' <summary>
    ''' Single entry point for every search trigger. A second search is refused while the worker is
    ''' still running, because both runs would share the same fields and tables.
    ''' </summary>
    Private Sub BeginSearch()

        If SearchWorker.IsBusy <> True Then
            TotalAmountLabel.Text = mcurrencysymbol + "0.00"
            ClientCountLabel.Text = "Customer Count : 0"
            AverageSaleLabel.Text = "Avg. Customer Sale : " + mcurrencysymbol + " 0.00"
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            ' The keyword and dates are copied into fields here on the UI thread, because DoWork
            ' reads only these fields and never the controls. Only the date part is kept, so both
            ' bounds fall at midnight.
            mSearchTerm = Trim(KeywordTextBox.Text)
            ' Replaces dtExport before the worker starts. The grid keeps showing its previous
            ' source until the completion handler rebinds it.
            CreateNewDataTable()
            mFromDate = FromDatePicker.Value.Date
            mToDate = ToDatePicker.Value.Date
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It fetches every non-deleted client invoice line in the range
    ''' that matches the keyword, then walks the rows in AccountId order. Each time the account
    ''' changes it emits a header row; it emits one item row per line, and a TOTAL row after each
    ''' client's last line.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork

        Using cn As New SqlCeConnection(mconnectionstring)
            ' Ordering by AccountId is what makes grouping work. The loop below detects a new
            ' client only by seeing an unseen AccountId, so rows of one account must be
            ' consecutive.
            Dim Sql = "SELECT S.Id, S.InvoiceNo, S.TranDate, S.ClientName, S.MobileNo, S.AccountId, SP.ItemName, SP.Qty, SP.SalePrice, SP.Discount, SP.Amount, SP.IGSTRate, SP.CessRate, SP.UIQty " &
                    "from SaleInvoices S, SaleInvoiceParticulars SP WHERE S.Deleted = 0 and SP.Deleted = 0 and S.Id = SP.InvTranId and S.AccountType = 'CLIENT' and " &
                    "S.TranDate >= @FromDate and S.TranDate <= @ToDate and " &
                    "(S.ClientName like @SearchKeyword OR S.MobileNo like @SearchKeyword OR S.Address like @SearchKeyword) Order By S.AccountId ASC"

            Using cmd As New SqlCeCommand(Sql, cn)
                ' The keyword is wrapped as %term%, so an empty keyword becomes '%%' and matches
                ' any non-null client name, mobile number or address.
                cmd.Parameters.AddWithValue("SearchKeyword", "%" & mSearchTerm & "%")
                cmd.Parameters.AddWithValue("FromDate", mFromDate)
                cmd.Parameters.AddWithValue("ToDate", mToDate)
                Using da As New SqlCeDataAdapter(cmd)
                    dsHistory = New DataTable
                    da.Fill(dsHistory)
                End Using
            End Using
        End Using

        ' Running state is reset here, so a repeated search never accumulates totals or client
        ' counts from the previous run.
        dtExport.Clear()
        ClientAccountWise.Clear()
        mTotal = 0
        mClientCounter = 0
        Dim ClientIndex As Integer = 0
        ' SerialNumber is both the next client's display number and the marker for the first
        ' client. While it is still 1, no earlier client exists, so no TOTAL row is emitted before
        ' the header.
        Dim SerialNumber As Integer = 1
        Dim ActualQty As Decimal = 0
        Dim ActualUIQty As Decimal = 0
        Dim ActualRate As Decimal = 0
        Dim ActualDiscountRate As String = String.Empty
        Dim ActualItemTaxRate As String = String.Empty
        Dim ActualUnitCess As String = String.Empty
        Dim ActualCalcValue As Decimal = 0
        Dim ActualTaxableValue As Decimal = 0
        Dim ClientTotalQty As Decimal = 0
        Dim ClientTotalAmount As Decimal = 0
        ' Counts down the remaining rows so the last row can be detected and the final client's
        ' TOTAL row appended. With zero rows the loop never runs and no rows are added at all.
        Dim counter As Integer = dsHistory.Rows.Count
        Dim ActualTaxRate As String = String.Empty
        Dim ActualCessRate As String = String.Empty
        Dim ActualDiscount As String = String.Empty

        For Each row As DataRow In dsHistory.Rows

            ActualQty = 0
            ActualUIQty = 0
            ActualRate = 0
            ActualDiscountRate = String.Empty
            ActualItemTaxRate = String.Empty
            ActualUnitCess = String.Empty
            ActualCalcValue = 0
            ActualTaxableValue = 0

            ' An AccountId already in the dictionary means this row continues the current client
            ' (index 0). An unseen AccountId means a new client starts (index -1).
            If ClientAccountWise.ContainsKey(row("AccountId").ToString()) Then
                ClientIndex = 0
            Else
                ClientIndex = -1
            End If

            If ClientIndex < 0 Then

                ' The previous client's TOTAL row is closed off before the new client's header.
                ' For rows A, A, B the output is: header A (1), item, item, TOTAL, header B (2),
                ' item, TOTAL.
                If SerialNumber <> 1 Then
                    dtExport.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(ClientTotalQty), Nothing, String.Empty, String.Empty, String.Empty, ClientTotalAmount, True, row("AccountId"))
                    ClientTotalAmount = 0
                    ClientTotalQty = 0
                End If

                ' Header row: SNo holds the client's serial number and Particulars the client
                ' name, isBold is True, and the amount columns are empty.
                dtExport.Rows.Add(SerialNumber, row("ClientName"), String.Empty, String.Empty, String.Empty, Nothing, String.Empty, String.Empty, String.Empty, Nothing, True, row("AccountId"))
                SerialNumber = SerialNumber + 1
                mClientCounter = mClientCounter + 1
                ClientAccountWise.Add(row("AccountId").ToString(), row("AccountId").ToString())

                ' A null UIQty falls back to Qty. The UIQty value is what multiplies the unit
                ' price and what is summed into the client's quantity.
                ActualQty = Val(row("Qty").ToString())
                If row("UIQty") IsNot System.DBNull.Value Then
                    ActualUIQty = Val(row("UIQty").ToString())
                Else
                    ActualUIQty = ActualQty
                End If

                ' Val turns a null or non-numeric field into 0, so a missing discount, tax or cess
                ' rate adds nothing to the line amount.
                ActualRate = Val(row("SalePrice").ToString())
                ActualDiscountRate = Val(row("Discount").ToString())
                ActualItemTaxRate = Val(row("IGSTRate").ToString())
                ActualUnitCess = Val(row("CessRate").ToString())

                ' Line amount = (price after discount + tax on that + cess on the discounted
                ' price) × quantity. For example, price 100, discount 10%, tax 18%, cess 1%, qty 2
                ' gives 90 + 16.2 + 0.9 = 107.1 per unit, and 214.2 for the line.
                ActualCalcValue = Convert.ToDouble(ActualRate) * Val(ActualDiscountRate) / 100
                ActualRate = ActualRate - ActualCalcValue
                ActualTaxableValue = ActualRate
                ActualCalcValue = Convert.ToDouble(ActualRate) * Val(ActualItemTaxRate) / 100
                ActualRate = ActualRate + ActualCalcValue
                ActualCalcValue = Convert.ToDouble(ActualTaxableValue) * Val(ActualUnitCess) / 100
                ActualRate = ActualRate + ActualCalcValue
                ActualRate = ActualRate * ActualUIQty
                ' For a new client's first line, the client totals are started from this line
                ' rather than added to, because the previous client's totals were already written
                ' out.
                ClientTotalQty = ActualUIQty
                ClientTotalAmount = ActualRate
                mTotal = mTotal + ActualRate

                ' Each rate cell is shown as the stored value plus "%", and is left empty when the
                ' value is null or empty. These are text only; the amount above is already
                ' computed.
                If row("CessRate") IsNot System.DBNull.Value Then
                    If row("CessRate") = "" Then
                        ActualCessRate = String.Empty
                    Else
                        ActualCessRate = row("CessRate").ToString() + "%"
                    End If
                Else
                    ActualCessRate = String.Empty
                End If

                If row("IGSTRate") IsNot System.DBNull.Value Then
                    If row("IGSTRate") = "" Then
                        ActualTaxRate = String.Empty
                    Else
                        ActualTaxRate = row("IGSTRate").ToString() + "%"
                    End If
                Else
                    ActualTaxRate = String.Empty
                End If

                If row("Discount") IsNot System.DBNull.Value Then
                    If row("Discount") = "" Then
                        ActualDiscount = String.Empty
                    Else
                        ActualDiscount = row("Discount").ToString() + "%"
                    End If
                Else
                    ActualDiscount = String.Empty
                End If

                ' Item row: SNo is empty and isBold is False. The amount is rounded to two places
                ' for display only; mTotal and the client total keep the unrounded value.
                dtExport.Rows.Add(String.Empty, row("ItemName").ToString(), row("InvoiceNo").ToString(), Format(row("TranDate"), "dd-MMM-yy"), ActualUIQty, row("SalePrice").ToString(), ActualDiscount, ActualTaxRate, ActualCessRate, Math.Round(ActualRate, 2), False, String.Empty)

                counter = counter - 1
                ' On the final row, the closing TOTAL row is written here, because no later client
                ' change will trigger it.
                If counter = 0 Then
                    dtExport.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(ClientTotalQty), Nothing, String.Empty, String.Empty, String.Empty, ClientTotalAmount, True, row("AccountId"))
                End If

            Else

                ActualQty = Val(row("Qty").ToString())
                If row("UIQty") IsNot System.DBNull.Value Then
                    ActualUIQty = Val(row("UIQty").ToString())
                Else
                    ActualUIQty = ActualQty
                End If

                ActualRate = Val(row("SalePrice").ToString())
                ActualDiscountRate = Val(row("Discount").ToString())
                ActualItemTaxRate = Val(row("IGSTRate").ToString())
                ActualUnitCess = Val(row("CessRate").ToString())

                ActualCalcValue = Convert.ToDouble(ActualRate) * Val(ActualDiscountRate) / 100
                ActualRate = ActualRate - ActualCalcValue
                ActualTaxableValue = ActualRate
                ActualCalcValue = Convert.ToDouble(ActualRate) * Val(ActualItemTaxRate) / 100
                ActualRate = ActualRate + ActualCalcValue
                ActualCalcValue = Convert.ToDouble(ActualTaxableValue) * Val(ActualUnitCess) / 100
                ActualRate = ActualRate + ActualCalcValue
                ActualRate = ActualRate * ActualUIQty
                ' For a continuing client, the quantity and amount are added to the running client
                ' totals that the next TOTAL row will report.
                ClientTotalQty = ClientTotalQty + ActualUIQty
                ClientTotalAmount = ClientTotalAmount + ActualRate
                mTotal = mTotal + ActualRate

                If row("CessRate") IsNot System.DBNull.Value Then
                    If row("CessRate") = "" Then
                        ActualCessRate = String.Empty
                    Else
                        ActualCessRate = row("CessRate").ToString() + "%"
                    End If
                Else
                    ActualCessRate = String.Empty
                End If

                If row("IGSTRate") IsNot System.DBNull.Value Then
                    If row("IGSTRate") = "" Then
                        ActualTaxRate = String.Empty
                    Else
                        ActualTaxRate = row("IGSTRate").ToString() + "%"
                    End If
                Else
                    ActualTaxRate = String.Empty
                End If

                If row("Discount") IsNot System.DBNull.Value Then
                    If row("Discount") = "" Then
                        ActualDiscount = String.Empty
                    Else
                        ActualDiscount = row("Discount").ToString() + "%"
                    End If
                Else
                    ActualDiscount = String.Empty
                End If

                dtExport.Rows.Add(String.Empty, row("ItemName").ToString(), row("InvoiceNo").ToString(), Format(row("TranDate"), "dd-MMM-yy"), ActualUIQty, row("SalePrice").ToString(), ActualDiscount, ActualTaxRate, ActualCessRate, Math.Round(ActualRate, 2), False, String.Empty)

                counter = counter - 1
                If counter = 0 Then
                    dtExport.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(ClientTotalQty), Nothing, String.Empty, String.Empty, String.Empty, ClientTotalAmount, True, row("AccountId"))
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns. It finishes a pending close, or reports an
    ''' error, or else flattens the results, binds the grid and fills the summary labels.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        ' The close was deferred while the worker was busy. Now that it is no longer busy, Close
        ' goes through the FormClosing handler without being cancelled.
        If isFormClosing = True Then
            Me.Close()
            isFormClosing = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' If DoWork threw, the grid stays hidden and the labels keep the zeroed placeholders set
        ' by BeginSearch.
        If e.Error IsNot Nothing Then
            NoRecordsImage.Visible = True
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Builds the print table here, on the UI thread, once the search has completed.
        EvaluateData()

        ' Columns 5 and 9 are UnitPrice and Amount, the only Decimal columns, so the en-IN
        ' provider gives Indian digit grouping there.
        Me.ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.ResultsGrid.Columns(9).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        Me.ResultsGrid.RowTemplate.Height = 30
        Me.ResultsGrid.DataSource = dtExport
        Me.ResultsGrid.ClearSelection()
        ' Columns 10 and 11 are isBold and AccountId, which are used only for formatting and
        ' grouping.
        Me.ResultsGrid.Columns(10).Visible = False
        Me.ResultsGrid.Columns(11).Visible = False
        ' Visibility depends on the raw query rows, so any matched line makes the grid visible.
        If dsHistory.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If
        ' For example, mTotal 123456.5 is shown with en-IN N2 grouping as 1,23,456.50.
        TotalAmountLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + mTotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        ClientCountLabel.Text = "Customer Count : " & mClientCounter

        ' The average is written only when at least one client was found, which avoids dividing by
        ' zero. With no clients, the placeholder from BeginSearch remains. For example, 1000 over
        ' 3 clients gives 333.33.
        If mClientCounter > 0 Then
            Dim avgsale As Decimal = Math.Round(Decimal.Divide(mTotal, mClientCounter), 2)
            AverageSaleLabel.Text = "Avg. Customer Sale : " + Defaults.CurrencySymbol + " " + avgsale.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If

    End Sub
    ''' <summary>
    ''' Click event will begin a new client search
    ''' </summary>
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        BeginSearch()
    End Sub
    ''' <summary>
    ''' Conditional formatting for highlighting totals
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting

        ' The grid is bound to dtExport, so the grid row index maps directly onto the table's
        ' DefaultView. The bounds check skips header cells (index -1) and any index past the
        ' table.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dtExport.Rows.Count - 1 Then
            Dim View As DataRowView = dtExport.DefaultView.Item(e.RowIndex)
            ' A non-empty SNo identifies a client header row, which gets a shaded background and
            ' bold text.
            If Not View("SNo") = String.Empty Then
                ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = SystemColors.InactiveCaption
                If (View("isBold")) Then
                    ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = mBoldFont
                End If
            Else
                ' Rows with an empty SNo are item rows or TOTAL rows. Only TOTAL rows have isBold
                ' set, and their Particulars, Qty and Amount cells (1, 4, 9) are drawn in red.
                ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                If (View("isBold")) Then
                    ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = mBoldFont
                    ResultsGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                    ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
                    ResultsGrid.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Red
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Converts dtExport into the all-text table dt that the report and Excel exports read. It must
    ''' run after dtExport is filled, which is why the completion handler calls it.
    ''' </summary>
    Private Sub EvaluateData()

        Dim mcus As String = String.Empty
        Dim mdv As String = String.Empty
        Dim minvoiceno As String = String.Empty
        Dim mtrandate As String = String.Empty
        Dim mqty As String = String.Empty
        Dim mrate As String = String.Empty
        Dim mdiscount As String = String.Empty
        Dim mtax As String = String.Empty
        Dim mcess As String = String.Empty
        Dim mamount As String = String.Empty

        ' Clearing dt removes only its rows, so the columns from CreateColumns stay in place for
        ' the next fill.
        dt.Clear()

        ' Rows are copied in dtExport's view order, so the printed and exported layout matches the
        ' grid's.
        For Each drow As DataRow In dtExport.DefaultView.ToTable.Rows
            mcus = drow("SNo").ToString()
            mdv = drow("Particulars").ToString()
            minvoiceno = drow("InvoiceNo").ToString()
            mtrandate = drow("TranDate").ToString()
            mqty = drow("Qty").ToString()
            ' Header rows get a blank unit price. TOTAL rows also get a blank one, since a summed
            ' unit price has no meaning. Only item rows show the price formatted with en-IN
            ' grouping.
            If mcus <> String.Empty Then
                mrate = String.Empty
            Else
                If mdv <> "TOTAL" Then
                    mrate = Val(drow("UnitPrice").ToString()).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Else
                    mrate = String.Empty
                End If
            End If

            mdiscount = drow("Discount").ToString()
            mtax = drow("Tax").ToString()
            mcess = drow("Cess").ToString()

            If mcus <> String.Empty Then
                mamount = String.Empty
            Else
                ' Header rows get a blank amount. Item and TOTAL amounts are formatted as N2 with
                ' en-IN grouping, for example 214.2 becomes 214.20.
                mamount = Val(drow("Amount").ToString()).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If

            ' The isBold and AccountId columns are dropped here, so they never reach the printed
            ' report or the spreadsheet.
            dt.Rows.Add(mcus, mdv, minvoiceno, mtrandate, mqty, mrate, mdiscount, mtax, mcess, mamount)

        Next

    End Sub
    ''' <summary>
    ''' Click event will select today's invoice
    ''' </summary>
    Private Sub btntoday_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        ' Each quick-range label only sets the pickers and clicks Search, because BeginSearch
        ' reads the dates from the pickers itself.
        FromDatePicker.Value = Now
        ToDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' Click event will select yesterday's invoices
    ''' </summary>
    Private Sub btnyesterday_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' Click event will select last 7 days's invoices
    ''' </summary>
    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' Click event will select last 30 days's invoices
    ''' </summary>
    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' Blank the search terms and restore date filter to default - last 7 days
    ''' </summary>
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        ' Clears the keyword and restores the default seven-day range, then searches again with
        ' these values.
        KeywordTextBox.Text = ""
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        mFromDate = FromDatePicker.Value.Date
        mToDate = ToDatePicker.Value.Date
        SearchButton.PerformClick()

    End Sub
    ''' <summary>
    ''' Closes the form on Escape
    ''' </summary>
    Private Sub Form_Keydown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Prevents form from being closed when background worker is searching clients
    ''' </summary>
    Private Sub frmreportclientwisesalesummary_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' A close while the worker runs is cancelled, and the form is disabled to block further
        ' input. The completion handler then closes the form once the worker has finished.
        If SearchWorker.IsBusy Then
            isFormClosing = True
            If (SearchWorker.IsBusy) Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Search - Keydown Enter
    ''' </summary>
    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Export, print and email share PrintExport. They differ only in the mode string passed to it
    ''' and in their confirmation prompt.
    ''' </summary>
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfExportButton.Click
        If isEvalBlocked Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        PrintExport("EXPORT")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If isEvalBlocked Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        PrintExport("PRINT")
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If isEvalBlocked Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        PrintExport("EMAIL")
    End Sub
    ''' <summary>
    ''' Prints, exports or emails the report as PDF
    ''' </summary>
    Private Sub PrintExport(mode As String)

        ' Requires a completed search: dt is filled only by EvaluateData, so an empty dt means
        ' there is nothing to render.
        If dt.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Company header data is fetched fresh on each call and bound as DataSet1 alongside the
        ' report rows as DataSet2.
        companydetails = BillingData.GetHeaderPrintData("")

        Dim localReport1 As New LocalReport()

        Try
            localReport1.DataSources.Add(New ReportDataSource("DataSet1", companydetails))
            localReport1.DataSources.Add(New ReportDataSource("DataSet2", dt))
            localReport1.ReportEmbeddedResource = "ZalvoVia.rptclientwisesalessummary.rdlc"
            Dim reportparam8 As ReportParameter = New ReportParameter("documentTitle", "CLIENTWISE SALE SUMMARY")
            Dim reportparam9 = New ReportParameter("timePeriod", "From " + Format(mFromDate, "dd-MM-yyyy") + " to " + Format(mToDate, "dd-MM-yyyy"))
            ' The parameter names must match those declared in the embedded report definition. The
            ' order in the array does not matter, since parameters are matched by name.
            Dim rpParams() As ReportParameter = New ReportParameter(1) {reportparam9, reportparam8}
            localReport1.SetParameters(rpParams)

            Dim folderPath As String = String.Empty

            folderPath = Path.Combine(Path.GetTempPath, "ZalvoVia")

            ' The temporary folder is deleted with its contents and then recreated, so each run
            ' starts from an empty folder holding only the new PDF.
            If Not Directory.Exists(folderPath) Then Directory.CreateDirectory(folderPath) Else Directory.Delete(folderPath, True) : Directory.CreateDirectory(folderPath)

            Dim mfrom As String = Format(mFromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim mupto As String = Format(mToDate, "dd-MM-yyyy").Replace("-", "_")

            Dim filename As String = "Clientwise_Sale_Summary_" + mfrom + "_to_" + mupto + ".pdf"
            ' The file name embeds both dates in dd_MM_yyyy form, and the full path is kept in a
            ' field so the email mode can attach the same file.
            mAttachmentFileNamewithPath = folderPath + "\" + filename
            Dim msg = InvoicePrinter2.HandleReportAction(mode, folderPath, filename, mAttachmentFileNamewithPath, localReport1, "", "")
            localReport1.Dispose()
            Me.Cursor = Cursors.Default

            ' Only the three known status strings produce a message. A successful print or email
            ' shows nothing, and any other status is ignored.
            Select Case msg
                Case "SUCCESS"
                    If mode = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "FILE IN USE"
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            localReport1.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes dt to a new .xlsx chosen through a save dialog, then opens the file with its
    ''' associated application. Like the report, it needs a completed search.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelExportButton.Click

        If isEvalBlocked Then
            Exit Sub
        End If

        If dt.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        Try

            Dim package As New ExcelPackage()
            Dim ws As ExcelWorksheet = package.Workbook.Worksheets.Add("Customerwise Sale Summary")
            ' LoadFromDataTable writes the Col1 to Col10 names into row 1 and the data from row 2
            ' downward. Row 1 is then relabelled with readable captions.
            ws.Cells("A1").LoadFromDataTable(dt, True)
            ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
            ws.Column(1).Width = 10
            ws.Column(2).Width = 40
            ws.Column(3).Width = 20
            ws.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(4).Width = 20
            ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(5).Width = 10
            ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            ws.Column(6).Width = 15
            ws.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            ws.Column(7).Width = 10
            ws.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            ws.Column(8).Width = 10
            ws.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            ws.Column(9).Width = 10
            ws.Column(9).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            ws.Column(10).Width = 20
            ws.Column(10).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            ws.Cells("A1").Value = "S.No."
            ws.Cells("B1").Value = "Particulars"
            ws.Cells("C1").Value = "Invoice No."
            ws.Cells("D1").Value = "Date"
            ws.Cells("E1").Value = "Quantity"
            ws.Cells("F1").Value = "Unit Price"
            ws.Cells("G1").Value = "Discount"
            ws.Cells("H1").Value = "Tax"
            ws.Cells("I1").Value = "Cess"
            ws.Cells("J1").Value = "Amount"

            ' The header style is applied across the entire first row, up to the last possible
            ' column.
            Dim range = ws.Cells("A1:XFD1")
            range.Style.Font.Bold = True
            range.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            range.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            range.Style.Fill.PatternType = ExcelFillStyle.Solid
            range.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim SaveFileDialog1 As New SaveFileDialog
            Dim mfrom As String = Format(mFromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim mupto As String = Format(mToDate, "dd-MM-yyyy").Replace("-", "_")
            SaveFileDialog1.FileName = "Customerwise_Sale_Summary_" + mfrom + "_to_" + mupto
            SaveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The bytes are written after the dialog closes. Any error, including a locked
                ' file, lands in the catch block and shows the generic message.
                Dim stream As FileStream = File.Create(SaveFileDialog1.FileName)
                stream.Close()
                File.WriteAllBytes(SaveFileDialog1.FileName, package.GetAsByteArray())
                stream.Dispose()
                Me.Cursor = Cursors.Default
                Process.Start(SaveFileDialog1.FileName)
            End If

            Me.Cursor = Cursors.Default

            ' The package is disposed only on the success path, after the file has been written.
            range.Dispose()
            ws.Dispose()
            package.Dispose()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs when the form is first shown. Outside the export role in this mode, it blocks all
    ''' outputs through isEvalBlocked and limits the grid to single-cell selection without clipboard
    ''' copy.
    ''' </summary>
    Private Sub EvaluationControls(sender As Object, e As EventArgs) Handles Me.Shown

        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            isEvalBlocked = True
            Me.HintToolTip.SetToolTip(Me.ExcelExportButton, "This feature is not available in the Lite Edition.")
            Me.HintToolTip.SetToolTip(Me.PdfExportButton, "This feature is not available in the Lite Edition.")
            Me.HintToolTip.SetToolTip(Me.EmailButton, "This feature is not available in the Lite Edition.")
            Me.HintToolTip.SetToolTip(Me.PrintButton, "This feature is not available in the Lite Edition.")
        End If

    End Sub

End Class
