' Shows a stock ledger for one product over a date range, read from the ItemRegister table in a
' local SQL Server Compact database, with a category chart and a month chart beside the grid.
' RunSearch resolves the typed name and starts SearchWorker. On the background thread, DoWork
' refills five form-level DataTables: raw rows, the display ledger, per-category totals, per-month
' net movement, and a string copy for print and export. RunWorkerCompleted then binds the grid,
' sets the flow labels and draws the chart. The print, PDF, email and Excel exports read only the
' tables and dates left by the last completed search.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports OfficeOpenXml

Public Class ItemRegisterReportForm
    Private connectionstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Each query in DoWork opens its own connection from connectionstring inside a Using block, so
    ''' these fields hold no state shared between runs.
    ''' </summary>
    Private sqlconn As SqlCeConnection = New SqlCeConnection(connectionstring)
    ''' <summary>
    ''' DTable holds the raw query rows of the last search. DoWork replaces it with a fresh table on
    ''' each run, so its columns always come from the SELECT list.
    ''' </summary>
    Dim DTable As DataTable = New DataTable()
    ''' <summary>
    ''' DTResults is the ledger bound to the grid: an opening balance row, one row per transaction,
    ''' then a closing balance row. Its quantities are preformatted strings, and each one sits in
    ''' either the credit column or the debit column.
    ''' </summary>
    Dim DTResults As DataTable = New DataTable()
    ''' <summary>
    ''' DTMetrics holds one row per movement type that has a positive total in the range.
    ''' setchartdata later pads it with blank rows and replaces it with a sorted copy.
    ''' </summary>
    Dim DTMetrics As DataTable = New DataTable()
    ''' <summary>
    ''' DTMetrics1 holds exactly twelve rows per search, one per calendar month, each with a net
    ''' quantity.
    ''' </summary>
    Dim DTMetrics1 As DataTable = New DataTable()
    ''' <summary>
    ''' DTAllData mirrors DTResults row for row. It formats dates as dd-MM-yyyy text and places the
    ''' debit column before the credit column, and it is the only data source for print, PDF, email
    ''' and Excel output.
    ''' </summary>
    Dim DTAllData As DataTable = New DataTable()
    ''' <summary>
    ''' Exitapplication is set when the user closes the form during a search. RunWorkerCompleted
    ''' checks it and closes the form once the worker finishes.
    ''' </summary>
    Dim Exitapplication As Boolean = False
    Dim viewtype As String = "1" '1=categorywise,2=monthwise
    ''' <summary>
    ''' salestotal and purchasetotal are written on the worker thread and read by the UI thread only
    ''' in RunWorkerCompleted. They are the sum of all debit quantities and the sum of all credit
    ''' quantities in the range, whatever the type.
    ''' </summary>
    Dim salestotal As Decimal = 0
    Dim purchasetotal As Decimal = 0
    ''' <summary>
    ''' category_id actually holds the trimmed item name, not an id. The report title and the export
    ''' file names use it.
    ''' </summary>
    Dim category_id As String = String.Empty
    Dim item_id As String = String.Empty
    Dim datefrom, dateto As DateTime
    ''' <summary>
    ''' availablestock is the closing balance of the last search: opening balance plus credits minus
    ''' debits within the range.
    ''' </summary>
    Private availablestock As Decimal
    Private dtitemsdropdown As DataTable = New DataTable()
    ''' <summary>
    ''' The dictionary key is the product name as displayed, and the value is its lowercase form,
    ''' used for case-insensitive matching in the suggestion list.
    ''' </summary>
    Private dictitemsdropdown As New Dictionary(Of String, String)
    ''' <summary>
    ''' dropdownmode is true only when the product lookup returned rows. TextChanged skips
    ''' suggestions without it.
    ''' </summary>
    Private dropdownmode As Boolean = False
    ''' <summary>
    ''' dropdownitemselected tells the text box Leave handler that focus is moving into the
    ''' suggestion list, so the list must stay open once.
    ''' </summary>
    Private dropdownitemselected As Boolean = False
    ''' <summary>
    ''' omit_export_print is set in the Shown handler and makes all four export and print buttons
    ''' return immediately.
    ''' </summary>
    Private omit_export_print As Boolean = False
    Private dtprintexportalldata As DataTable = New DataTable()
    Private reportexportfilename As String = String.Empty

    'Form Load
    Private Sub ItemRegisterReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Rights are checked before any control or table is set up. A denied user gets the alert,
        ' and the form closes before any search starts.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("item_register_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' The default range runs from thirty days ago to today. Only the date parts are kept in
        ' datefrom and dateto, so the queries compare against midnight of each day.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        datefrom = FromPicker.Value.Date
        dateto = UptoPicker.Value.Date
        setitemautosuggest()
        ' The four table schemas must exist before RunSearch, because DoWork adds rows by column
        ' position and would fail on tables with no columns.
        createdatatabledefinition()
        createdatatabledefinition1()
        createdatatabledefinition2()
        createdatatabledefinition3()
        ' The first search runs with whatever the item box holds at load time, normally empty.
        RunSearch()
    End Sub

    ''' <summary>
    ''' Column order matters: DoWork adds rows positionally as date, description, credit, debit.
    ''' </summary>
    Private Sub createdatatabledefinition()
        DTResults.Columns.Add("TranDate", GetType(DateTime))
        DTResults.Columns.Add("Description", GetType(String))
        DTResults.Columns.Add("CrQty", GetType(String))
        DTResults.Columns.Add("DrQty", GetType(String))
    End Sub

    Private Sub createdatatabledefinition1()
        DTMetrics.Columns.Add("Type", GetType(String))
        DTMetrics.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub createdatatabledefinition2()
        DTMetrics1.Columns.Add("MonthCount", GetType(Integer))
        DTMetrics1.Columns.Add("Type", GetType(String))
        DTMetrics1.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' The column names here appear in Excel output only through LoadFromDataTable, and the Excel
    ''' export then overwrites the Date, Debit and Credit headers.
    ''' </summary>
    Private Sub createdatatabledefinition3()
        DTAllData.Columns.Add("TranDate", GetType(String))
        DTAllData.Columns.Add("Particulars", GetType(String))
        DTAllData.Columns.Add("DebitAmt", GetType(String))
        DTAllData.Columns.Add("CreditAmt", GetType(String))
    End Sub

    ''' <summary>
    ''' Only one search can run at a time. A second request while SearchWorker is busy just shows a
    ''' warning and does not queue.
    ''' </summary>
    Public Sub RunSearch()
        If SearchWorker.IsBusy <> True Then
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            ResultsGrid.Visible = False
            ' item_id and the name are captured here on the UI thread, because DoWork runs on a
            ' background thread and must not read controls.
            item_id = BillingData.GetProductIdByName(Trim(ItemNameTextBox.Text))
            category_id = Trim(ItemNameTextBox.Text)
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    'Background Worker For Search
    Private Sub SearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        ' All result tables and totals are reset first, so a search that finds nothing still
        ' leaves a consistent empty state behind.
        DTResults.Clear()
        DTMetrics.Clear()
        DTMetrics1.Clear()
        DTAllData.Clear()
        salestotal = 0
        purchasetotal = 0
        availablestock = 0
        Dim sqlcom As String = String.Empty
        ' The main query excludes OPENING STOCK rows, because those are folded into the opening
        ' balance below. CONVERT style 101 yields an MM/dd/yyyy string used for the month filters,
        ' and TranDate1 keeps the real DateTime for the ledger grid. Rows come back in insertion
        ' order by Id, not by date.
        sqlcom = "Select CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, TranDate as TranDate1, Description, CrQty, DrQty, Type from ItemRegister where Deleted = 0 and ItemId = @ItemId and "
        sqlcom = sqlcom & "TranDate >= @FromDate and TranDate <= @ToDate and not Type = 'OPENING STOCK' Order By Id ASC"
        Using con As New SqlCeConnection(connectionstring)
            Using cmd As New SqlCeCommand(sqlcom, con)
                With cmd
                    .Parameters.AddWithValue("@ItemId", item_id)
                    .Parameters.AddWithValue("FromDate", datefrom)
                    .Parameters.AddWithValue("ToDate", dateto)
                End With
                Using sdad As New SqlCeDataAdapter(cmd)
                    DTable = New DataTable()
                    sdad.Fill(DTable)
                End Using
            End Using
        End Using
        Dim openingbalance As Decimal = 0
        ' The opening balance is every credit minus every debit for the item dated before the
        ' range start, including earlier opening stock entries. For example, credits of 50 and
        ' debits of 20 give 30.
        sqlcom = "Select Sum(CrQty) as TotalCrQty, Sum(DrQty) as TotalDrQty from ItemRegister where Deleted = 0 and ItemId = @ItemId and "
        sqlcom = sqlcom & "TranDate < @FromDate"
        Using con As New SqlCeConnection(connectionstring)
            Using cmd As New SqlCeCommand(sqlcom, con)
                With cmd
                    .Parameters.AddWithValue("@ItemId", item_id)
                    .Parameters.AddWithValue("FromDate", datefrom)
                End With
                con.Open()
                Using sdr As SqlCeDataReader = cmd.ExecuteReader
                    If sdr.Read Then
                        Dim tcqty As Decimal = 0
                        Dim tdqty As Decimal = 0
                        ' SUM returns NULL when no earlier rows exist, so each missing total
                        ' counts as zero.
                        If Not sdr("TotalCrQty") Is DBNull.Value Then
                            tcqty = CDec(sdr("TotalCrQty"))
                        Else
                            tcqty = 0
                        End If
                        If Not sdr("TotalDrQty") Is DBNull.Value Then
                            tdqty = CDec(sdr("TotalDrQty"))
                        Else
                            tdqty = 0
                        End If
                        openingbalance = tcqty - tdqty
                    Else
                        openingbalance = 0
                        sdr.Close()
                    End If
                End Using
            End Using
        End Using
        ' Opening stock entries dated inside the range are added to the opening balance instead of
        ' appearing as ledger lines. For example, 30 carried forward plus 10 of opening stock in
        ' range gives an opening balance of 40.
        sqlcom = "Select Sum(CrQty) as TotalCrQty from ItemRegister where Deleted = 0 and ItemId = @ItemId and "
        sqlcom = sqlcom & "TranDate >= @FromDate and TranDate <= @ToDate and Type = 'OPENING STOCK'"
        Using con As New SqlCeConnection(connectionstring)
            Using cmd As New SqlCeCommand(sqlcom, con)
                With cmd
                    .Parameters.AddWithValue("@ItemId", item_id)
                    .Parameters.AddWithValue("FromDate", datefrom)
                    .Parameters.AddWithValue("ToDate", dateto)
                End With
                con.Open()
                Using sdr As SqlCeDataReader = cmd.ExecuteReader
                    If sdr.Read Then
                        If Not sdr("TotalCrQty") Is DBNull.Value Then
                            openingbalance = openingbalance + CDec(sdr("TotalCrQty"))
                        End If
                    End If
                End Using
            End Using
        End Using
        ' A non-negative balance goes in the credit column. A negative one goes in the debit
        ' column as its absolute value, so -5 shows as 5 under DrQty.
        If openingbalance >= 0 Then
            DTResults.Rows.Add(datefrom, "Opening Balance", AppUtilities.FormatAmount(openingbalance), "")
        Else
            DTResults.Rows.Add(datefrom, "Opening Balance", "", AppUtilities.FormatAmount(openingbalance * (-1)))
        End If
        Dim total_credit As Decimal = 0
        Dim total_debit As Decimal = 0
        Dim total_credit_n As Integer = 0
        Dim diffcrdr_c As String = String.Empty
        Dim diffcrdr_d As String = String.Empty
        Try
            ' Each transaction is copied into the ledger with its own quantities, while running
            ' totals of credits and debits are kept for the closing balance. A NULL quantity
            ' leaves that cell blank and adds nothing.
            For Each dr As DataRow In DTable.Rows
                If Not dr("CrQty") Is DBNull.Value Then
                    diffcrdr_c = AppUtilities.FormatAmount(CDec(dr("CrQty")))
                    total_credit = total_credit + CDec(dr("CrQty"))
                Else
                    diffcrdr_c = ""
                End If
                If Not dr("DrQty") Is DBNull.Value Then
                    diffcrdr_d = AppUtilities.FormatAmount(CDec(dr("DrQty")))
                    total_debit = total_debit + CDec(dr("DrQty"))
                Else
                    diffcrdr_d = ""
                End If
                DTResults.Rows.Add(dr("TranDate1"), dr("Description").ToString(), diffcrdr_c, diffcrdr_d)
                total_credit_n += 1
            Next
            total_credit_n = 0
        Catch ex As Exception
        End Try
        ' The closing balance is opening plus in-range credits minus in-range debits, for example
        ' 40 + 15 - 25 = 30. Like the opening row, it goes to the debit column when negative.
        availablestock = openingbalance + total_credit
        availablestock = availablestock - total_debit
        If availablestock >= 0 Then
            DTResults.Rows.Add(dateto, "Closing Balance", AppUtilities.FormatAmount(availablestock), "")
        Else
            DTResults.Rows.Add(dateto, "Closing Balance", "", AppUtilities.FormatAmount(availablestock * (-1)))
        End If
        Dim sold As Decimal = 0
        Dim bought As Decimal = 0
        Dim soldreturn As Decimal = 0
        Dim boughtreturn As Decimal = 0
        Dim assembled As Decimal = 0
        Dim used As Decimal = 0
        Dim creditadjust As Decimal = 0
        Dim debitadjust As Decimal = 0
        ' DataTable.Compute returns DBNull when no row matches the filter, and that case becomes
        ' zero. Sales count debit quantity and sale returns count credit quantity, and each
        ' category is added to the chart table only when its total is above zero.
        sold = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "Type = 'SALE'")), "0", DTable.Compute("SUM(DrQty)", "Type = 'SALE'"))
        If sold > 0 Then
            DTMetrics.Rows.Add("Sale", sold)
        End If
        soldreturn = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "Type = 'SALE RETURN'")), "0", DTable.Compute("SUM(CrQty)", "Type = 'SALE RETURN'"))
        If soldreturn > 0 Then
            DTMetrics.Rows.Add("Sale Return", soldreturn)
        End If
        bought = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "Type = 'PURCHASE'")), "0", DTable.Compute("SUM(CrQty)", "Type = 'PURCHASE'"))
        If bought > 0 Then
            DTMetrics.Rows.Add("Purchase", bought)
        End If
        boughtreturn = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "Type = 'PURCHASE RETURN'")), "0", DTable.Compute("SUM(DrQty)", "Type = 'PURCHASE RETURN'"))
        If boughtreturn > 0 Then
            DTMetrics.Rows.Add("Purchase Return", boughtreturn)
        End If
        ' Production rows can carry both directions: the credit quantity is stock assembled, and
        ' the debit quantity is stock consumed. Stock adjustments split the same way.
        assembled = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "Type = 'PRODUCTION'")), "0", DTable.Compute("SUM(CrQty)", "Type = 'PRODUCTION'"))
        If assembled > 0 Then
            DTMetrics.Rows.Add("Production (Assembled)", assembled)
        End If
        used = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "Type = 'PRODUCTION'")), "0", DTable.Compute("SUM(DrQty)", "Type = 'PRODUCTION'"))
        If used > 0 Then
            DTMetrics.Rows.Add("Production (Used)", used)
        End If
        creditadjust = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "Type = 'STOCK ADJUSTMENT'")), "0", DTable.Compute("SUM(CrQty)", "Type = 'STOCK ADJUSTMENT'"))
        If creditadjust > 0 Then
            DTMetrics.Rows.Add("Credit Adjustment", creditadjust)
        End If
        debitadjust = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "Type = 'STOCK ADJUSTMENT'")), "0", DTable.Compute("SUM(DrQty)", "Type = 'STOCK ADJUSTMENT'"))
        If debitadjust > 0 Then
            DTMetrics.Rows.Add("Debit Adjustment", debitadjust)
        End If
        ' These flow totals cover every row in the range, including types not listed above, so
        ' they can differ from the sum of the category rows.
        purchasetotal = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "")), "0", DTable.Compute("SUM(CrQty)", ""))
        salestotal = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "")), "0", DTable.Compute("SUM(DrQty)", ""))
        Dim soldperiodamount As Decimal = 0
        Dim i As Integer = 1
        Dim j As String = "1"
        Dim monthname As String = String.Empty
        For i = 1 To 12 Step 1
            If i < 10 Then
                j = "0" + i.ToString()
            Else
                j = i.ToString()
            End If
            sold = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "Type = 'SALE' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'")), "0", DTable.Compute("SUM(DrQty)", "Type = 'SALE' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'"))
            soldreturn = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "Type = 'SALE RETURN' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'")), "0", DTable.Compute("SUM(CrQty)", "Type = 'SALE RETURN' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'"))
            bought = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "Type = 'PURCHASE' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'")), "0", DTable.Compute("SUM(CrQty)", "Type = 'PURCHASE' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'"))
            boughtreturn = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "Type = 'PURCHASE RETURN' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'")), "0", DTable.Compute("SUM(DrQty)", "Type = 'PURCHASE RETURN' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'"))
            assembled = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "Type = 'PRODUCTION' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'")), "0", DTable.Compute("SUM(CrQty)", "Type = 'PRODUCTION' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'"))
            used = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "Type = 'PRODUCTION' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'")), "0", DTable.Compute("SUM(DrQty)", "Type = 'PRODUCTION' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'"))
            creditadjust = IIf(IsDBNull(DTable.Compute("SUM(CrQty)", "Type = 'STOCK ADJUSTMENT' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'")), "0", DTable.Compute("SUM(CrQty)", "Type = 'STOCK ADJUSTMENT' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'"))
            debitadjust = IIf(IsDBNull(DTable.Compute("SUM(DrQty)", "Type = 'STOCK ADJUSTMENT' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'")), "0", DTable.Compute("SUM(DrQty)", "Type = 'STOCK ADJUSTMENT' and Convert(TranDate, 'System.String') LIKE '" & j & "/*'"))
            ' The monthly net is inflows (purchases, production output, positive adjustments, sale
            ' returns) minus outflows (sales, purchase returns, production use, negative
            ' adjustments). For example, 20 bought and 12 sold in a month gives 8.
            soldperiodamount = bought + assembled + creditadjust + soldreturn
            soldperiodamount = soldperiodamount - sold
            soldperiodamount = soldperiodamount - boughtreturn
            soldperiodamount = soldperiodamount - used
            soldperiodamount = soldperiodamount - debitadjust
            Select Case i
                Case 1
                    monthname = "Jan"
                Case 2
                    monthname = "Feb"
                Case 3
                    monthname = "Mar"
                Case 4
                    monthname = "Apr"
                Case 5
                    monthname = "May"
                Case 6
                    monthname = "Jun"
                Case 7
                    monthname = "Jul"
                Case 8
                    monthname = "Aug"
                Case 9
                    monthname = "Sep"
                Case 10
                    monthname = "Oct"
                Case 11
                    monthname = "Nov"
                Case 12
                    monthname = "Dec"
            End Select
            ' Every month gets a row, even one with no movement, so DTMetrics1 always ends with
            ' exactly twelve rows.
            DTMetrics1.Rows.Add(i, monthname, AppUtilities.FormatAmount(Math.Round(soldperiodamount, 2)))
        Next
        Dim dt_date As String = String.Empty
        Dim dt_particulars As String = String.Empty
        Dim dt_crqty As String = String.Empty
        Dim dt_drqty As String = String.Empty
        ' DTAllData is rebuilt from the finished ledger, so opening and closing rows appear in
        ' print and export too. Note the swap: DrQty goes into the third column and CrQty into the
        ' fourth.
        DTAllData.Clear()
        For Each dr As DataRow In DTResults.Rows
            dt_date = Format(CDate(dr("TranDate")), "dd-MM-yyyy")
            dt_particulars = dr("Description").ToString()
            dt_drqty = dr("DrQty").ToString()
            dt_crqty = dr("CrQty").ToString()
            DTAllData.Rows.Add(dt_date, dt_particulars, dt_drqty, dt_crqty)
        Next
    End Sub

    'Background Worker for Results Completion
    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' When a close was deferred during the search, the form closes here and the result is
        ' never displayed.
        If Exitapplication = True Then
            Me.Close()
            Exitapplication = False
        Else
            LoadingPictureBox.Visible = False
            If DTResults.Rows.Count <= 0 Then
                NoRecordsPictureBox.Visible = True
                ResultsGrid.Visible = False
            Else
                NoRecordsPictureBox.Visible = False
                ResultsGrid.Visible = True
            End If
            ResultsGrid.RowTemplate.Height = 35
            ' The grid is bound to a copy, so the next DoWork can clear and refill DTResults on
            ' the worker thread without touching the grid's data.
            ResultsGrid.DataSource = DTResults.Copy()
            ResultsGrid.ClearSelection()
            ResultsGrid.PerformLayout()
            TotalLabel.Text = "Available Stock : " & availablestock
            InflowLabel.Text = "Total Inflow : " & purchasetotal.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            OutflowLabel.Text = "Total Outflow : " & salestotal.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            NetFlowLabel.Text = "Net Flow : " & (purchasetotal - salestotal).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            ' A negative net flow, meaning more out than in, is shown in red. Zero or positive is
            ' shown in green.
            If (purchasetotal - salestotal) < 0 Then
                NetFlowLabel.ForeColor = Color.Red
            Else
                NetFlowLabel.ForeColor = Color.Green
            End If
            ' The chart is drawn only here and from the two view labels, so it always reflects the
            ' last completed search.
            setchartparameters()
            setchartdata()
        End If
    End Sub

    'Data Grid Loading
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' The 1-based row number is written into the first cell of each row. Comparing first
            ' avoids rewriting the value on every repaint.
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        End If
    End Sub

    'Setup Tabbed Chart
    Private Sub setchartparameters()
        ' This styling is applied after every search. It hides grid lines, axis lines, tick marks
        ' and axis labels, so only the points and their text labels remain.
        SalesChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        SalesChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        SalesChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        SalesChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        SalesChart.ChartAreas(0).AxisX.LineWidth = 0
        SalesChart.ChartAreas(0).AxisY.LineWidth = 0
        SalesChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        SalesChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        SalesChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        SalesChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        SalesChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        SalesChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
    End Sub

    'Set Data for Tabbed Chart
    Private Sub setchartdata()
        ' Drawing is skipped while a search is running, because the metric tables are being
        ' cleared and refilled on the worker thread.
        If SearchWorker.IsBusy Then Exit Sub
        SalesChart.Series("Series1").Points.Clear()
        ' viewtype "1" plots the category totals, and any other value plots the monthly nets.
        If viewtype = "1" Then 'CategoryWise
            Dim t_pointcount As Integer = 0
            Dim rowff As Integer = 0
            rowff = DTMetrics.Rows.Count
            ' With no category rows, the chart is left cleared and the auto-value reset at the end
            ' is skipped.
            If rowff > 0 Then
                Dim rowdp As Integer = 12 - rowff
                ' The category table is padded with blank zero-amount rows up to twelve, so the
                ' chart always shows twelve slots. The padding stays in DTMetrics, so later calls
                ' find twelve rows and add nothing.
                Do While Not rowff = 12
                    DTMetrics.Rows.Add("", 0)
                    rowff += 1
                Loop
                DTMetrics.DefaultView.Sort = "Amount ASC"
                ' Sorting through DefaultView and then ToTable replaces DTMetrics with a sorted
                ' copy, smallest amount first.
                DTMetrics = DTMetrics.DefaultView.ToTable
                For Each dro As DataRow In DTMetrics.Rows
                    ' Every point uses X = 0, and the label alone identifies the category. Point
                    ' indexes follow t_pointcount, so labels line up with the order in which
                    ' points are added.
                    SalesChart.Series("Series1").Points.AddXY(0, Val(dro("Amount")))
                    SalesChart.Series("Series1").YValueMembers = Val(dro("Amount"))
                    If dro("Type").ToString() = "" Then
                        SalesChart.Series("Series1").Points(t_pointcount).Label = ""
                    Else
                        ' Labels longer than 20 characters are cut to 20 before the amount is
                        ' appended in en-IN N2 format, giving text like "Sale : 1,250.00".
                        If dro("Type").ToString().Length > 20 Then
                            SalesChart.Series("Series1").Points(t_pointcount).Label = dro("Type").ToString().Substring(0, 20) & " : " & Val(dro("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                        Else
                            SalesChart.Series("Series1").Points(t_pointcount).Label = dro("Type").ToString() & " : " & Val(dro("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                        End If
                    End If
                    t_pointcount += 1
                Next
            Else
                Exit Sub
            End If
        Else 'Month Wise
            Dim t_pointcount As Integer = 0
            Dim rowff As Integer = 0
            rowff = DTMetrics1.Rows.Count
            If rowff > 0 Then
                Dim rowdp As Integer = 12 - rowff
                Do While Not rowff = 12
                    DTMetrics1.Rows.Add("", 0)
                    rowff += 1
                Loop
                ' Months are plotted December first.
                DTMetrics1.DefaultView.Sort = "MonthCount DESC"
                DTMetrics1 = DTMetrics1.DefaultView.ToTable
                For Each dro As DataRow In DTMetrics1.Rows
                    ' Months with a zero or negative net are plotted at zero height, but the label
                    ' still shows the actual amount, including a negative sign.
                    If Val(dro("Amount")) > 0 Then
                        SalesChart.Series("Series1").Points.AddXY(0, Val(dro("Amount")))
                    Else
                        SalesChart.Series("Series1").Points.AddXY(0, 0)
                    End If
                    SalesChart.Series("Series1").YValueMembers = Val(dro("Amount"))
                    If dro("Type").ToString() = "" Then
                        SalesChart.Series("Series1").Points(t_pointcount).Label = ""
                    Else
                        If dro("Type").ToString().Length > 20 Then
                            SalesChart.Series("Series1").Points(t_pointcount).Label = dro("Type").ToString().Substring(0, 20) & " : " & Val(dro("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                        Else
                            SalesChart.Series("Series1").Points(t_pointcount).Label = dro("Type").ToString() & " : " & Val(dro("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                        End If
                    End If
                    t_pointcount += 1
                Next
            Else
                Exit Sub
            End If
        End If
        SalesChart.ResetAutoValues()
    End Sub

    'Chart Category Wise
    Private Sub CategoryWiseLabel_Click(sender As Object, e As EventArgs) Handles CategoryWiseLabel.Click
        ' Switching the view only redraws from the existing tables and does not run a new query.
        viewtype = "1"
        MonthWiseLabel.BackColor = Color.FromArgb(224, 224, 224)
        MonthWiseLabel.ForeColor = Color.Black
        CategoryWiseLabel.BackColor = Color.FromArgb(25, 118, 210)
        CategoryWiseLabel.ForeColor = Color.White
        setchartdata()
    End Sub


    'Chart Month Wise
    Private Sub MonthWiseLabel_Click(sender As Object, e As EventArgs) Handles MonthWiseLabel.Click
        viewtype = "2"
        CategoryWiseLabel.BackColor = Color.FromArgb(224, 224, 224)
        CategoryWiseLabel.ForeColor = Color.Black
        MonthWiseLabel.BackColor = Color.FromArgb(25, 118, 210)
        MonthWiseLabel.ForeColor = Color.White
        setchartdata()
    End Sub

    'Search Button
    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' The name must match an existing product exactly, after trimming, before the dates are
        ' read and a search starts.
        If DatabaseChecks.ProductNameExists(Trim(ItemNameTextBox.Text)) = False Then
            MessageBox.Show(String.Format("Invalid Item Name!!", Trim(ItemNameTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ItemNameTextBox.Focus()
            Exit Sub
        End If
        datefrom = FromPicker.Value.Date
        dateto = UptoPicker.Value.Date
        RunSearch()
    End Sub

    'Data Grid Formatting
    Private Sub ResultsGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
        Dim invoke As New NumericTypes()
        invoke.Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    'Keydown Event
    Private Sub ItemRegisterReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    'FreeMemory
    Private Sub ItemRegisterReportForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The tables are released as the form closes. After this, any handler that reads them
        ' would get Nothing.
        DTable = Nothing
        DTAllData = Nothing
        DTMetrics1 = Nothing
        DTMetrics = Nothing
    End Sub

    'Reset Button
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' Reset clears the item name and restores the default thirty-day range, then searches with
        ' an empty name.
        ItemNameTextBox.Text = ""
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        datefrom = FromPicker.Value.Date
        dateto = UptoPicker.Value.Date
        RunSearch()
    End Sub

    'Form Close
    Private Sub ItemRegisterReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' If a search is running, the close is cancelled and the form disabled. RunWorkerCompleted
        ' then sees Exitapplication and closes the form. DoWork never checks for cancellation, so
        ' the close waits for the running search to finish.
        If SearchWorker.IsBusy = True Then
            Exitapplication = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    'Auto-suggest fill items from local database
    Private Sub setitemautosuggest()
        ' Dictionary.Add throws on a duplicate key, so two products with the same name would make
        ' this loop fail at load.
        dtitemsdropdown = BillingData.LoadLookupTable("product")
        If dtitemsdropdown.Rows.Count > 0 Then
            dropdownmode = True
        End If
        For Each dr As DataRow In dtitemsdropdown.Rows
            dictitemsdropdown.Add(dr("ProductName").ToString(), dr("ProductName").ToString().ToLower())
        Next
    End Sub

    'Searching starts with alphabets auto suggest
    Private Sub ItemNameTextBox_TextChanged(sender As Object, e As EventArgs) Handles ItemNameTextBox.TextChanged
        Dim searchstring As String
        ' Matching uses Contains on the lowercase name, so typing "pen" also lists "Open Box".
        ' Empty or whitespace-only text hides and clears the list instead.
        If Trim(ItemNameTextBox.Text).Count > 0 Then
            ItemSuggestionList.Items.Clear()
            If dropdownmode = True Then
                searchstring = Trim(ItemNameTextBox.Text).ToLower()
                ItemSuggestionList.BeginUpdate()
                For Each kvp As KeyValuePair(Of String, String) In dictitemsdropdown
                    If kvp.Value.Contains(searchstring) Then
                        ItemSuggestionList.Items.Add(kvp.Key)
                    End If
                Next
                ItemSuggestionList.EndUpdate()
                If ItemSuggestionList.Items.Count > 0 Then
                    ' The list grows by 20 pixels per item, for example 5 matches give 100, and is
                    ' capped at 245 pixels from 20 items on.
                    If ItemSuggestionList.Items.Count < 20 Then
                        ItemSuggestionList.Height = 20 * ItemSuggestionList.Items.Count
                    Else
                        ItemSuggestionList.Height = 245
                    End If
                    ItemSuggestionList.Visible = True
                    ' The flag is set before focus can move, so the text box Leave handler keeps
                    ' the list open once when the user arrows into it.
                    dropdownitemselected = True
                Else
                    ItemSuggestionList.Visible = False
                End If
            End If
        Else
            readjustitemslist()
        End If
    End Sub

    'Hide items list box
    Private Sub readjustitemslist()
        ItemSuggestionList.Visible = False
        ItemSuggestionList.Items.Clear()
    End Sub

    'KeyDown event for item text box
    Private Sub ItemNameTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemNameTextBox.KeyDown
        Dim kvp As KeyValuePair(Of String, String)
        ' Tab moves on to the From date and closes the suggestions without choosing one.
        If e.KeyCode = Keys.Tab Then
            FromPicker.Focus()
            readjustitemslist()
            e.Handled = True
            Exit Sub
        End If
        ' Page Down or Down focuses the list on its first entry. When the list is hidden, it is
        ' first filled with every product name.
        If e.KeyCode = System.Windows.Forms.Keys.Next OrElse e.KeyCode = System.Windows.Forms.Keys.Down Then
            If ItemSuggestionList.Visible = True Then
                ItemSuggestionList.SelectedIndex = 0
                dropdownitemselected = True
                ItemSuggestionList.Focus()
                e.Handled = True
                Exit Sub
            Else
                If dictitemsdropdown.Count > 0 Then
                    ItemSuggestionList.Visible = True
                End If
                ItemSuggestionList.BeginUpdate()
                For Each kvp In dictitemsdropdown
                    ItemSuggestionList.Items.Add(kvp.Key)
                Next
                ItemSuggestionList.EndUpdate()
                If ItemSuggestionList.Items.Count > 0 Then
                    If ItemSuggestionList.Items.Count < 20 Then
                        ItemSuggestionList.Height = 20 * ItemSuggestionList.Items.Count
                    Else
                        ItemSuggestionList.Height = 245
                    End If
                    ItemSuggestionList.SelectedIndex = 0
                    dropdownitemselected = True
                    ItemSuggestionList.Focus()
                End If
                e.Handled = True
            End If
        End If
        ' Page Up or Up does the same but selects the last entry, giving the user a way to start
        ' from the bottom of the list.
        If e.KeyCode = System.Windows.Forms.Keys.Prior OrElse e.KeyCode = System.Windows.Forms.Keys.Up Then
            If ItemSuggestionList.Visible = True Then
                ItemSuggestionList.SelectedIndex = ItemSuggestionList.Items.Count - 1
                dropdownitemselected = True
                ItemSuggestionList.Focus()
                e.Handled = True
            Else
                If dictitemsdropdown.Count > 0 Then
                    ItemSuggestionList.Visible = True
                End If
                ItemSuggestionList.BeginUpdate()
                For Each kvp In dictitemsdropdown
                    ItemSuggestionList.Items.Add(kvp.Key)
                Next
                ItemSuggestionList.EndUpdate()
                If ItemSuggestionList.Items.Count > 0 Then
                    If ItemSuggestionList.Items.Count < 20 Then
                        ItemSuggestionList.Height = 20 * ItemSuggestionList.Items.Count
                    Else
                        ItemSuggestionList.Height = 245
                    End If
                    ItemSuggestionList.SelectedIndex = ItemSuggestionList.Items.Count - 1
                    dropdownitemselected = True
                    ItemSuggestionList.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    'KeyDown event for item list box
    Private Sub ItemSuggestionList_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemSuggestionList.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Setting the text raises TextChanged, which refills and shows the list again. The
            ' list is hidden only afterwards, so the order of these lines matters. The same order
            ' is kept for mouse click and Tab.
            ItemNameTextBox.Text = ItemSuggestionList.SelectedItem
            FromPicker.Focus()
            readjustitemslist()
            e.Handled = True
        End If
        If e.KeyCode = Keys.Escape Then
            readjustitemslist()
            e.Handled = True
        End If
    End Sub

    'Listitems mouse click
    Private Sub ItemSuggestionList_MouseClick(sender As Object, e As MouseEventArgs) Handles ItemSuggestionList.MouseClick
        ' The click counts only when an item is actually selected. A click on empty space in the
        ' list leaves the text unchanged.
        If ItemSuggestionList.Items.Count > 0 And ItemSuggestionList.SelectedIndex > -1 Then
            ItemNameTextBox.Text = ItemSuggestionList.SelectedItem
            FromPicker.Focus()
            readjustitemslist()
        End If
    End Sub

    'Listitems lostfocus
    Private Sub ItemSuggestionList_LostFocus(sender As Object, e As EventArgs) Handles ItemSuggestionList.LostFocus
        readjustitemslist()
    End Sub

    'Listitems prekeydown
    Private Sub ItemSuggestionList_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemSuggestionList.PreviewKeyDown
        ' Marking Tab as an input key lets the list take the current selection itself, instead of
        ' passing Tab on as plain focus navigation.
        If e.KeyData = Keys.Tab Then
            ItemNameTextBox.Text = ItemSuggestionList.SelectedItem
            FromPicker.Focus()
            readjustitemslist()
            e.IsInputKey = True
        End If
    End Sub

    'Txtitems lostfocus
    Private Sub ItemNameTextBox_Leave(sender As Object, e As EventArgs) Handles ItemNameTextBox.Leave
        ' The first Leave after the list was shown only resets the flag. Any later Leave hides the
        ' list.
        If dropdownitemselected = True Then
            dropdownitemselected = False
        Else
            readjustitemslist()
        End If
    End Sub

    'Form mouse click
    Private Sub ItemRegisterReportForm_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        readjustitemslist()
    End Sub

    'Export to PDF
    Private Sub ExportPdfButton_Click(sender As Object, e As EventArgs) Handles ExportPdfButton.Click
        ' Each of the three report buttons checks the export restriction first, then asks for
        ' confirmation with No as the default button.
        If omit_export_print Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
        printexportdata("EXPORT")
    End Sub

    'Print
    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If omit_export_print Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
        printexportdata("PRINT")
    End Sub

    'Send Email
    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If omit_export_print Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
        printexportdata("EMAIL")
    End Sub

    Private Sub printexportdata(ByVal param As String)
        ' After any completed search, DTAllData holds at least the opening and closing rows.
        If DTAllData.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim EmailFilePath As String = String.Empty
        ' DataSet1 carries the header rows returned by GetHeaderPrintData, and DataSet2 carries
        ' the ledger rows. Both names must match the data sets inside the embedded RDLC report.
        dtprintexportalldata = BillingData.GetHeaderPrintData("")
        Me.Cursor = Cursors.WaitCursor
        Dim report As LocalReport = New LocalReport()
        Try
            report.DataSources.Add(New ReportDataSource("DataSet1", dtprintexportalldata))
            report.DataSources.Add(New ReportDataSource("DataSet2", DTAllData))
            report.ReportEmbeddedResource = "ZalvoVia.rptledgerreport.rdlc"
            Dim title As New ReportParameter("documentTitle", category_id + " - Item Register Report")
            Dim timefrom As New ReportParameter("timePeriod", "From " & Format(datefrom, "dd-MM-yyyy") & " to " & Format(dateto, "dd-MM-yyyy"))
            Dim ReportParameters As ReportParameter() = {timefrom, title}
            report.SetParameters(ReportParameters)
            Dim reportvisiblename As String = String.Empty
            Dim reportsavepath As String = String.Empty

            ' The temp subfolder is deleted and recreated on every run, so any file left there by
            ' an earlier print or export is removed first.
            reportsavepath = Path.Combine(Path.GetTempPath(), "ZalvoVia")
            If Not IO.Directory.Exists(reportsavepath) Then
                IO.Directory.CreateDirectory(reportsavepath)
            Else
                IO.Directory.Delete(reportsavepath, True)
                IO.Directory.CreateDirectory(reportsavepath)
            End If

            Dim fromdate As String = Format(datefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim todate As String = Format(dateto, "dd-MM-yyyy").Replace("-", "_")
            ' The file name is the sanitized item name plus the range, with dashes turned to
            ' underscores, for example Pen_Register_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            reportvisiblename = AppUtilities.SanitizeFileName(category_id) & "_Register_" & fromdate & "_to_" & todate & ".pdf"
            reportexportfilename = reportsavepath & "\" & reportvisiblename
            Dim reportgenerate As String = String.Empty

            ' HandleReportAction receives the mode string (PRINT, EXPORT or EMAIL) together with
            ' the folder, file names and report. Only its SUCCESS and INVALID results are acted on
            ' here, and only EXPORT shows a success message.
            reportgenerate = InvoicePrinter2.HandleReportAction(param, reportsavepath, reportvisiblename, reportexportfilename, report, "", "")

            report.Dispose()
            Me.Cursor = Cursors.Default
            If reportgenerate = "SUCCESS" Then
                If param = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf reportgenerate = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            report.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Export to Excel
    Private Sub ExcelExportButton_Click(sender As Object, e As EventArgs) Handles ExcelExportButton.Click
        If omit_export_print Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Using pck As ExcelPackage = New ExcelPackage()
            Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Item Register")
            ' The header goes to row 1 and the ledger starts at row 2, so row 2 is the opening
            ' balance. Row DTResults.Rows.Count + 1 is the closing balance, since DTAllData has
            ' exactly one row per ledger row.
            ws.Cells("A1").LoadFromDataTable(DTAllData, True)
            ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
            ws.Cells("B2").Style.Font.Bold = True
            ws.Cells("C2").Style.Font.Bold = True
            ws.Cells("D2").Style.Font.Bold = True
            ws.Cells("E2").Style.Font.Bold = True
            ws.Cells("B" & DTResults.Rows.Count + 1).Style.Font.Bold = True
            ws.Cells("C" & DTResults.Rows.Count + 1).Style.Font.Bold = True
            ws.Cells("D" & DTResults.Rows.Count + 1).Style.Font.Bold = True
            ws.Cells("E" & DTResults.Rows.Count + 1).Style.Font.Bold = True
            ws.Column(1).Width = 15.0
            ws.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            ws.Column(2).Width = 50.0
            ws.Column(3).Width = 20.0
            ws.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            ws.Column(4).Width = 15.0
            ws.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            ws.Column(5).Width = 15.0
            ws.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            ' Three of the generated header cells are overwritten with display names. The
            ' Particulars header in B1 keeps its column name.
            ws.Cells("A1").Value = "Date"
            ws.Cells("C1").Value = "Debit"
            ws.Cells("D1").Value = "Credit"
            ' A1:XFD1 covers the whole first row up to the last Excel column, so the header
            ' styling reaches past the four data columns.
            Dim columnHeadings As OfficeOpenXml.ExcelRange = ws.Cells("A1:XFD1")
            With columnHeadings
                .Style.Font.Bold = True
                .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
            End With
            Dim svdf As New SaveFileDialog
            Dim fromdate As String = Format(datefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim todate As String = Format(dateto, "dd-MM-yyyy").Replace("-", "_")
            svdf.FileName = AppUtilities.SanitizeFileName(category_id) & "_Register_" & fromdate & "_to_" & todate
            svdf.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            svdf.FilterIndex = 1
            If svdf.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The file is created and closed first, then overwritten with the full package
                ' bytes. Process.Start then opens it with the application registered for .xlsx
                ' files.
                File.Create(svdf.FileName).Close()
                File.WriteAllBytes(svdf.FileName, pck.GetAsByteArray())
                Me.Cursor = Cursors.Default
                Process.Start(svdf.FileName)
            End If
            Me.Cursor = Cursors.Default
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    'Omit Export And Print Option
    Private Sub ItemRegisterReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The export restriction applies only in admin mode and only without the report.export
        ' role. Grid copying is then disabled as well as the four buttons, so the shown results
        ' cannot be copied out either.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                omit_export_print = True
                TooltipHelper.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")
                TooltipHelper.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
                TooltipHelper.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                TooltipHelper.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
