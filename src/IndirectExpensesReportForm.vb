' Builds an indirect-expenses report. A background search finds expenses that match a keyword, a
' date range and an expense type, shows them in a grid with totals and a chart, and passes the
' rows to PDF, print, email or Excel output. RunSearch copies the filter controls into fields and
' starts SearchWorker. DoWork queries the database into dtall, builds the per-supplier and
' per-month tables for the chart, and refreshes the report table. RunWorkerCompleted binds the
' grid, sums the labels and draws the chart. The report table dtreport is rebuilt only while the
' isreadonly flag is set, which a finished search or a grid sort does, and all output buttons do
' nothing once Shown sets WithPdfRestriction.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Globalization
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class IndirectExpensesReportForm

    '----- Declaration
    Dim constr As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(constr)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, put in front of every amount in the labels and the
    ''' chart; amounts are also grouped with en-IN formatting.
    ''' </summary>
    Dim CurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol

    ''' <summary>
    ''' Holds the distinct search rows and feeds the grid, the totals and both chart tables; each
    ''' search replaces it with a new table.
    ''' </summary>
    Dim dtall As New DataTable
    ''' <summary>
    ''' One row per supplier name with its summed TotalAmount for the category chart, even though
    ''' its first column is called Type.
    ''' </summary>
    Dim dtbar As New DataTable
    ''' <summary>
    ''' Twelve rows, one per calendar month, each with TotalAmount summed across every year the
    ''' search covered.
    ''' </summary>
    Dim dtmonth As New DataTable
    ''' <summary>
    ''' Seven text columns handed to the RDLC report and the Excel sheet; CreateReport fills it from
    ''' dtall.
    ''' </summary>
    Dim dtreport As New DataTable
    ''' <summary>
    ''' FormClosing sets this when the user closes the form during a search; RunWorkerCompleted
    ''' checks it and finishes the close.
    ''' </summary>
    Dim stopsearching As Boolean = False

    Dim searchamt As Decimal = 0.0
    ''' <summary>
    ''' True means dtreport must be rebuilt from dtall; CreateReport sets it back to False after
    ''' rebuilding.
    ''' </summary>
    Dim isreadonly As Boolean = False
    Dim keyword As String = String.Empty

    '--- For Purchases
    Dim purchasefrom As Date
    Dim purchaseupto As Date
    ''' <summary>
    ''' Comes from TypeComboBox; the value "All" drops the expense-type condition from the query.
    ''' </summary>
    Dim purchasetype As String = String.Empty

    '--- For Charts
    Dim chartview As String = "1"

    ''--- Export Settings
    Dim WithPdfRestriction As Boolean = False
    ''' <summary>
    ''' Company header rows for the report's DataSet1 source, fetched again on each PDF, print or
    ''' email action.
    ''' </summary>
    Dim ldt As New DataTable
    ''' <summary>
    ''' Full path of the last PDF written to the temp folder; PDFBind sets it before the report
    ''' action runs.
    ''' </summary>
    Dim PDFFilePath As String = String.Empty


    ''--- Page Load
    Private Sub IndirectExpensesReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        '--- Check for View Rights
        If Not UserRights.IsAllowed("indirect_expense_report", "View") Then
            ' Without view rights the form closes before any control or table is set up.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close() : Exit Sub
        End If

        '' --- Default date range
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now

        '' --- Declare
        purchasefrom = FromDatePicker.Value.Date
        ' By default the range covers the last 30 days up to now, and the fields keep only the
        ' date part.
        purchaseupto = UptoDatePicker.Value.Date
        ' Setting index 0 raises SelectedIndexChanged, and that handler is what fills purchasetype
        ' before the first search.
        TypeComboBox.SelectedIndex = 0
        LoadingImage.Visible = False
        ' Until a search finishes, only the no-records image shows.
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False

        '' --- Declaring Datatable
        AddColumns_dtcategory()
        ' Schemas are added only once, here. Later searches only clear rows, and tables rebuilt
        ' through ToTable keep these columns.
        AddColumns_dtmonth()

        '' --- Declaring Datatable for Report
        AddColumns_dtreport()

        '' --- Calculation
        TotalLabel.Text = "Total : " & CurrencySymbol & " 0.00 "

    End Sub
    ''--- Columns for Category Wise
    Private Sub AddColumns_dtcategory()
        ' Type holds the supplier name; BindDataForChart later adds blank rows with amount 0 as
        ' padding.
        dtbar.Columns.Add("Type", GetType(String))
        dtbar.Columns.Add("Amount", GetType(Decimal))
    End Sub
    ''--- Columns for Month Wise
    Private Sub AddColumns_dtmonth()
        ' MonthCount (1 to 12) is kept so BindDataForChart can order the months by number.
        dtmonth.Columns.Add("MonthCount", GetType(Integer))
        dtmonth.Columns.Add("Type", GetType(String))
        dtmonth.Columns.Add("Amount", GetType(Decimal))
    End Sub
    ''--- Columns for Report
    Private Sub AddColumns_dtreport()
        ' Col1 takes the serial number, and Col2 to Col7 take expense type, date, bill number,
        ' supplier, total and remarks, all as text, in the order CreateReport adds them.
        dtreport.Columns.Add("Col1", GetType(String))
        dtreport.Columns.Add("Col2", GetType(String))
        dtreport.Columns.Add("Col3", GetType(String))
        dtreport.Columns.Add("Col4", GetType(String))
        dtreport.Columns.Add("Col5", GetType(String))
        dtreport.Columns.Add("Col6", GetType(String))
        dtreport.Columns.Add("Col7", GetType(String))
    End Sub
    ''--- Perform Search
    Public Sub RunSearch()
        ' Only one search runs at a time. A request made while the worker is busy is refused with
        ' a message, not queued.
        If SearchWorker.IsBusy <> True Then
            ' Filter values are copied into fields here because DoWork runs on a worker thread and
            ' reads these fields, not the controls.
            purchasefrom = FromDatePicker.Value.Date
            purchaseupto = UptoDatePicker.Value.Date
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            keyword = Trim(KeywordTextBox.Text)
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It queries, removes duplicate rows, builds the per-supplier and
    ''' per-month totals, and refreshes dtreport. Any exception here reaches RunWorkerCompleted as
    ''' e.Error.
    ''' </summary>
    Private Sub SearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork

        ''--- Declare
        Dim SQL As String = String.Empty

        ''--- Select the records
        SQL = "SELECT I.ExpenseType, I.TranDate AS PurchaseDate1, I.PurchaseBillNo, I.SupplierName, I.TotalAmount, I.Remarks, I.SubTotalAmount, I.CGSTAmt, I.SGSTAmt, I.IGSTAmt, " & _
        "CONVERT(NVARCHAR(10), I.TranDate, 101) AS TranDate, I.ShippingAmt " & _
        "from IndirectExpenses I, IndirectExpParticulars II WHERE I.Id = II.IndirectTranId and I.Deleted = 0 and (I.SupplierName like @SearchWord OR " & _
        "I.PurchaseBillNo like @SearchWord OR II.ItemName like @SearchWord) and"

        '' --- If Type All then add this to query
        If purchasetype = "All" Then
            ' Both branches use the same date bounds and the same ascending date order; only the
            ' ExpenseType condition differs.
            SQL = SQL & " I.TranDate >= @FromDate and I.TranDate <= @ToDate Order By I.TranDate ASC"
        Else
            SQL = SQL & " I.TranDate >= @FromDate and I.TranDate <= @ToDate and I.ExpenseType = @Type Order By I.TranDate ASC"
        End If

        '' --- Fill
        Using conn As New SqlCeConnection(constr)
            ' The join with IndirectExpParticulars lets the keyword match any line-item name, but
            ' it also returns one row per particular. The distinct ToTable after the fill
            ' collapses these repeats back to one row per expense.
            Using cmd As New SqlCeCommand(SQL, conn)
                ' Wrapping the keyword in % gives a substring match; an empty keyword becomes %%
                ' and matches every non-null value.
                cmd.Parameters.AddWithValue("@SearchWord", "%" & keyword & "%")
                cmd.Parameters.AddWithValue("FromDate", purchasefrom)
                cmd.Parameters.AddWithValue("ToDate", purchaseupto)
                cmd.Parameters.AddWithValue("Type", purchasetype)
                Using DA As New SqlCeDataAdapter(cmd)
                    ' A new table each time, so rows from an earlier search are never merged into
                    ' this one.
                    dtall = New DataTable
                    DA.Fill(dtall)
                End Using
            End Using
        End Using

        '-- Select only uniques rows
        dtall = dtall.DefaultView.ToTable(True, "ExpenseType", "PurchaseDate1", "PurchaseBillNo", "SupplierName", "TotalAmount", "Remarks",
                                          "SubTotalAmount", "CGSTAmt", "SGSTAmt", "IGSTAmt", "TranDate", "ShippingAmt")

        '' --- For Category Wise
        dtbar.Clear()
        ' Each supplier gets one dtbar row. The first row seen for a supplier sums TotalAmount
        ' over all of that supplier's rows, and later rows find the entry already there and are
        ' skipped. Example: rows of 100 and 250 for one supplier give a single row with Amount
        ' 350.
        Dim categoryamt As Object
        Dim finalcategoryamount As Decimal = 0.0
        For Each catrow As DataRow In dtall.Rows
            ' Apostrophes are doubled so that a name containing one stays valid inside the Select
            ' and Compute filter strings.
            Dim suppliername As String = catrow("SupplierName").ToString().Replace("'", "''")
            ' For a new supplier, Select finds no row, so FirstOrDefault gives Nothing and IndexOf
            ' returns -1; that is the test for a name not yet added.
            If dtbar.Rows.IndexOf(dtbar.Select(String.Format("Type = '{0}'", suppliername)).FirstOrDefault()) < 0 Then
                ' Compute returns DBNull when no row matches; IIf turns that into "0" before Val
                ' converts it.
                categoryamt = IIf(IsDBNull(dtall.Compute("SUM(TotalAmount)", "SupplierName = '" & suppliername & "'")) = True, "0", dtall.Compute("SUM(TotalAmount)", "SupplierName = '" & suppliername & "'"))
                finalcategoryamount = Val(categoryamt)
                ' The name is stored as read, without doubled quotes; the doubled form is only
                ' used inside filter strings.
                dtbar.Rows.Add(catrow("SupplierName"), Math.Round(finalcategoryamount, 2))
            End If
        Next

        '' --- For Month Wise
        Dim monthamt As Object
        Dim finalmonthamount As Decimal = 0.0
        Dim month As Integer = 1
        Dim monthcategory As String = String.Empty

        ' All twelve months are rebuilt, including months with no spending, so the month chart
        ' always covers a full year.
        dtmonth.Clear()
        Do Until month > 12
            If month < 10 Then
                monthamt = IIf(IsDBNull(dtall.Compute("SUM(TotalAmount)", "Convert(TranDate, 'System.String') LIKE '" & "0" & month & "/*'")) = True, "0", dtall.Compute("SUM(TotalAmount)", "Convert(TranDate, 'System.String') LIKE '" & "0" & month & "/*'"))
            Else
                monthamt = IIf(IsDBNull(dtall.Compute("SUM(TotalAmount)", "Convert(TranDate, 'System.String') LIKE '" & month & "/*'")) = True, "0", dtall.Compute("SUM(TotalAmount)", "Convert(TranDate, 'System.String') LIKE '" & month & "/*'"))
            End If
            finalmonthamount = Val(monthamt)
            Select Case month
                Case 1 : monthcategory = "Jan"
                Case 2 : monthcategory = "Feb"
                Case 3 : monthcategory = "Mar"
                Case 4 : monthcategory = "Apr"
                Case 5 : monthcategory = "May"
                Case 6 : monthcategory = "Jun"
                Case 7 : monthcategory = "Jul"
                Case 8 : monthcategory = "Aug"
                Case 9 : monthcategory = "Sep"
                Case 10 : monthcategory = "Oct"
                Case 11 : monthcategory = "Nov"
                Case 12 : monthcategory = "Dec"
            End Select
            dtmonth.Rows.Add(month, monthcategory, Math.Round(finalmonthamount, 2))
            month = month + 1
        Loop

        ''--- Assigning the flag
        isreadonly = True

        ' isreadonly is set just before this call, so CreateReport rebuilds dtreport from the new
        ' dtall while still on the worker thread.
        CreateReport()

    End Sub
    ''' <summary>
    ''' Runs on the UI thread once DoWork ends, whether it succeeded or threw.
    ''' </summary>
    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' If FormClosing cancelled a close during the search, the close is finished now and no
        ' results are shown.
        If stopsearching = True Then '--- If user has clicked on X button
            Me.Close() : stopsearching = False : Exit Sub
        End If

        '' --- Search failed
        If e.Error IsNot Nothing Then
            ' After a failed search the total labels and the chart keep the values from the
            ' previous search.
            LoadingImage.Visible = False
            NoRecordsImage.Visible = True : ResultsGrid.Visible = False
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        '' --- Image Loading
        LoadingImage.Visible = False

        '' --- Check for data 
        If dtall.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True : ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False : ResultsGrid.Visible = True
        End If

        '' --- add/remove columns
        ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.RowTemplate.Height = 35
        ResultsGrid.DataSource = dtall
        ResultsGrid.ClearSelection()
        ' RowPrePaint fills column 0 with serial numbers, so dtall's bound columns start at index
        ' 1. Index 5 is TotalAmount, formatted above for en-IN. Indexes 7 to 12 are
        ' SubTotalAmount, the three tax columns, the text TranDate and ShippingAmt; they are
        ' hidden here and used only for totals and month grouping.
        ResultsGrid.Columns(7).Visible = False
        ResultsGrid.Columns(8).Visible = False
        ResultsGrid.Columns(9).Visible = False
        ResultsGrid.Columns(10).Visible = False
        ResultsGrid.Columns(11).Visible = False
        ResultsGrid.Columns(12).Visible = False


        Dim ainttotal As Decimal = 0.0
        Dim ain As Object
        '' --- Total
        ain = IIf(IsDBNull(dtall.Compute("SUM(TotalAmount)", "")) = True, "0", dtall.Compute("SUM(TotalAmount)", ""))
        ' An empty filter sums every row. With no rows Compute gives DBNull, which becomes "0", so
        ' the label reads 0.00.
        ainttotal = CDec(ain)
        ' N2 with en-IN groups digits the Indian way: 1234567.5 shows as 12,34,567.50.
        TotalLabel.Text = "Total : " & CurrencySymbol & " " & ainttotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        '' --- Amount
        ain = IIf(IsDBNull(dtall.Compute("SUM(SubTotalAmount)", "")) = True, "0", dtall.Compute("SUM(SubTotalAmount)", ""))
        ' Amount is the figure before tax, SubTotalAmount plus ShippingAmt. Example: a subtotal of
        ' 1,000 and shipping of 50 give an Amount of 1,050.00.
        ainttotal = CDec(ain)
        ain = IIf(IsDBNull(dtall.Compute("SUM(ShippingAmt)", "")) = True, "0", dtall.Compute("SUM(ShippingAmt)", ""))
        ainttotal = ainttotal + CDec(ain)
        AmountLabel.Text = "Amount : " & CurrencySymbol & " " & ainttotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))


        Dim grandtotal As Decimal = 0.0
        '' --- Tax Total
        ain = IIf(IsDBNull(dtall.Compute("SUM(CGSTAmt)", "")) = True, "0", dtall.Compute("SUM(CGSTAmt)", ""))
        ainttotal = CDec(ain)
        ' Tax is CGST plus SGST plus IGST summed over all rows; Total above comes directly from
        ' TotalAmount, not from Amount plus Tax.
        grandtotal = ainttotal

        ain = IIf(IsDBNull(dtall.Compute("SUM(SGSTAmt)", "")) = True, "0", dtall.Compute("SUM(SGSTAmt)", ""))
        ainttotal = CDec(ain)
        grandtotal = grandtotal + ainttotal

        ain = IIf(IsDBNull(dtall.Compute("SUM(IGSTAmt)", "")) = True, "0", dtall.Compute("SUM(IGSTAmt)", ""))
        ainttotal = CDec(ain)
        grandtotal = grandtotal + ainttotal

        TaxLabel.Text = "Tax : " & CurrencySymbol & " " & grandtotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        ''--- Proper Style
        DecorateChart()

        ''--- Bind Data for Chart
        BindDataForChart()

    End Sub
    ''' <summary>
    ''' Turns dtall into the text rows of dtreport, but only while isreadonly is set. Otherwise the
    ''' existing dtreport is kept, so repeated exports after one search do no extra work.
    ''' </summary>
    Private Sub CreateReport()
        Dim i As Integer
        Dim str1, str2, str3, str4, str5, str6 As String

        If isreadonly = True Then

            ''--- Initialize
            i = 1
            str1 = String.Empty : str2 = String.Empty : str3 = String.Empty
            str4 = String.Empty : str5 = String.Empty : str6 = String.Empty

            dtreport.Clear()
            ' Reading DefaultView instead of Rows picks up any sort a column-header click put on
            ' the bound table, so serial numbers follow the order on screen.
            For Each row As DataRow In dtall.DefaultView.ToTable.Rows
                str1 = row("ExpenseType").ToString
                ' Dates become dd-MMM-yy text, so the Excel Date column holds strings, not date
                ' values.
                str2 = Format(CDate(row("PurchaseDate1")), "dd-MMM-yy")
                str3 = row("PurchaseBillNo").ToString
                str4 = row("SupplierName").ToString
                ' Val returns 0 for empty or non-numeric text, so a missing amount prints as 0.00.
                str5 = CDec(Val(row("TotalAmount").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                str6 = row("Remarks").ToString
                dtreport.Rows.Add(i, str1, str2, str3, str4, str5, str6)
                i = i + 1
            Next
            isreadonly = False

        End If

    End Sub
    ''' <summary>
    ''' A header-click sort changes the order of dtall's default view, so the next export must
    ''' rebuild dtreport.
    ''' </summary>
    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        isreadonly = True
    End Sub
    ''' <summary>
    ''' Removes grid lines, axis lines, axis labels and tick marks, leaving only the bars and their
    ''' point labels.
    ''' </summary>
    Private Sub DecorateChart()
        TypeChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        TypeChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        TypeChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        TypeChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        TypeChart.ChartAreas(0).AxisX.LineWidth = 0
        TypeChart.ChartAreas(0).AxisY.LineWidth = 0
        TypeChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        TypeChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        TypeChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        TypeChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        TypeChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        TypeChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
    End Sub
    ''' <summary>
    ''' Refills Series1 from dtbar when chartview is "1" and from dtmonth for any other value. It
    ''' runs after every search and on each tab click.
    ''' </summary>
    Private Sub BindDataForChart()

        ''--- First Clear Points
        TypeChart.Series("Series1").Points.Clear()

        '' --- For Category
        If chartview = "1" Then

            ''--- Take Top 10
            Dim i As Integer = 0 '--- len for counting
            Dim topcount As Integer = 0
            Dim lentopcount As Integer = 0
            topcount = dtbar.Rows.Count
            ' Before the first search dtbar is empty, so the chart stays blank.
            If topcount <= 0 Then Exit Sub '--- If rows count less than 0 then no rows found

            lentopcount = 10 - topcount
            ' Padding with blank zero rows keeps exactly ten bars. Example: 3 suppliers get 7
            ' blank rows; 15 suppliers get none, and the sort-and-take below keeps the ten
            ' largest.
            If topcount < 10 Then
                Do Until topcount = 10
                    dtbar.Rows.Add("", 0)
                    topcount = topcount + 1
                Loop
            End If

            '' --- First Sort DESC and then ASC
            dtbar.DefaultView.Sort = "Amount DESC"
            ' ToTable replaces dtbar with a new sorted table. The columns carry over, so the Clear
            ' in DoWork still works on the next search.
            dtbar = dtbar.DefaultView.ToTable
            dtbar = dtbar.AsEnumerable().Take(10).CopyToDataTable

            ' After the top ten are taken in descending order, the order is flipped to ascending
            ' for drawing, so the largest amount is added last.
            dtbar.DefaultView.Sort = "Amount ASC"
            dtbar = dtbar.DefaultView.ToTable

            '' --- Set counter
            topcount = 0

            ''--- Add to the chart
            For Each rows As DataRow In dtbar.Rows
                If topcount > 10 Then Exit For '--- It can not be more than 10
                ' Every point gets X = 0, so points differ only by their order. The counter i
                ' matches the index of the point just added because the series was cleared at the
                ' start.
                TypeChart.Series("Series1").Points.AddXY(0, Val(rows("Amount"))) '--- Add 0 because there is no x value
                TypeChart.Series("Series1").YValueMembers = Val(rows("Amount"))

                '' --- If blank no label
                If rows("Type").ToString = "" Then
                    ' Padding rows get no label, so only real suppliers are captioned.
                    TypeChart.Series("Series1").Points(i).Label = ""

                Else

                    '' --- If more than 20 characters then first 20 only
                    If (rows("Type").ToString).Length > 20 Then

                        ' A name longer than 20 characters is cut to its first 20, then "... : "
                        ' and the amount follow; a 30-character name loses its last 10 characters.
                        TypeChart.Series("Series1").Points(i).Label = (rows("Type").ToString).Substring(0, 20) & "... : " & CurrencySymbol & " " & Val(rows("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                    Else

                        TypeChart.Series("Series1").Points(i).Label = (rows("Type").ToString) & " : " & CurrencySymbol & " " & Val(rows("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                    End If

                End If

                i = i + 1 : topcount = topcount + 1
            Next
            '' --- For Monthwise
        Else
            Dim m As Integer = 0 '--- len for counting
            Dim monthline As Integer = 0
            Dim completerowsmonth As Integer = 0
            monthline = dtmonth.Rows.Count
            ' After any search dtmonth already has twelve rows, so the padding loop below adds
            ' nothing. Before a search the count is 0 and the method exits.
            If monthline <= 0 Then Exit Sub '--- If rows count less than 0 then no rows found
            completerowsmonth = 12 - monthline

            Do Until monthline = 12
                dtmonth.Rows.Add("", 0)
                monthline = monthline + 1
            Loop

            '' --- Sort DESC
            dtmonth.DefaultView.Sort = "MonthCount DESC"
            ' Sorted by MonthCount descending, so Dec is added first and Jan last.
            dtmonth = dtmonth.DefaultView.ToTable

            ''--- Add Points to the chart
            For Each monthrows As DataRow In dtmonth.Rows
                TypeChart.Series("Series1").Points.AddXY(0, Val(monthrows("Amount"))) '--- Add 0 because there is no x value
                TypeChart.Series("Series1").YValueMembers = Val(monthrows("Amount"))

                If monthrows("Type").ToString = "" Then
                    TypeChart.Series("Series1").Points(m).Label = ""

                Else
                    '' --- If more than 20 characters then first 20 only
                    If (monthrows("Type").ToString).Length > 20 Then

                        TypeChart.Series("Series1").Points(m).Label = (monthrows("Type").ToString).Substring(0, 20) & "... : " & CurrencySymbol & " " & Val(monthrows("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                    Else
                        TypeChart.Series("Series1").Points(m).Label = monthrows("Type").ToString & " : " & CurrencySymbol & " " & Val(monthrows("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If

                End If

                m = m + 1
            Next

        End If

        ' Recalculates the chart's automatic axis ranges for the new point values.
        TypeChart.ResetAutoValues()

    End Sub
    ''--- Category Wise
    Private Sub CategoryTabLabel_Click(sender As Object, e As EventArgs) Handles CategoryTabLabel.Click
        ' "1" selects the per-supplier view and "2" the per-month view; the tab colours mark which
        ' one is active.
        chartview = "1"
        MonthTabLabel.BackColor = Color.FromArgb(224, 224, 224)
        MonthTabLabel.ForeColor = Color.Black
        CategoryTabLabel.BackColor = Color.FromArgb(25, 118, 210)
        CategoryTabLabel.ForeColor = Color.White
        ' A running search binds the chart for the chosen view when it completes.
        If Not SearchWorker.IsBusy Then BindDataForChart()
    End Sub
    ''--- Month Wise
    Private Sub MonthTabLabel_Click(sender As Object, e As EventArgs) Handles MonthTabLabel.Click
        chartview = "2"
        CategoryTabLabel.BackColor = Color.FromArgb(224, 224, 224)
        CategoryTabLabel.ForeColor = Color.Black
        MonthTabLabel.BackColor = Color.FromArgb(25, 118, 210)
        MonthTabLabel.ForeColor = Color.White
        ' A running search binds the chart for the chosen view when it completes.
        If Not SearchWorker.IsBusy Then BindDataForChart()
    End Sub
    ''--- Today
    Private Sub TodayLabel_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        ' Sets both pickers to now and searches at once; only the date parts are used, so the
        ' search covers today alone.
        FromDatePicker.Value = Now : UptoDatePicker.Value = Now : RunSearch()
    End Sub
    ''--- Yesterday
    Private Sub YesterdayLabel_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1) : UptoDatePicker.Value = AppUtilities.AddDaysTo(Now, -1) : RunSearch()
    End Sub
    ''--- 7 days
    Private Sub Last7DaysLabel_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        ' Covers seven days before today through today, both ends included.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7) : UptoDatePicker.Value = Now : RunSearch()
    End Sub
    ''--- Month
    Private Sub Last30DaysLabel_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30) : UptoDatePicker.Value = Now : RunSearch()
    End Sub
    ''--- Serial numbers
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        ' The header row is painted with index -1 and is skipped.
        If (e.RowIndex >= 0) Then
            ' The cell is written only when its value differs, so repaints do not set it again and
            ' again. Serials follow display order, so they stay 1 to n after a sort.
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        End If
    End Sub
    ''--- Search
    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub
    ''--- Shortcut key
    Private Sub IndirectExpensesReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close() : e.Handled = True
        End If
    End Sub
    ''--- Reset
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        ' Restores the defaults set at load and searches at once.
        TypeComboBox.SelectedIndex = 0
        KeywordTextBox.Text = ""
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now
        purchasefrom = FromDatePicker.Value.Date
        purchaseupto = UptoDatePicker.Value.Date
        RunSearch()

    End Sub
    ''--- Form closing, stop a running search first
    Private Sub IndirectExpensesReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close during a search is cancelled and the form is disabled; stopsearching makes
        ' RunWorkerCompleted close the form once the worker ends. CancelAsync only raises the
        ' cancel request, and DoWork runs to the end.
        If SearchWorker.IsBusy = True Then
            stopsearching = True
            If SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    Private Sub IndirectExpensesReportForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        KeywordTextBox.Focus()
        ' In admin mode without the report.export role, copying from the grid is turned off.
        ' WithPdfRestriction then makes the Excel, PDF, email and print buttons do nothing, and
        ' their tooltips say so.
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            WithPdfRestriction = True
            ToolTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
            ToolTip.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
            ToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            ToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
        End If
    End Sub
    Private Sub TypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        ' Stores the selected item as text; the query compares it with "All" or uses it as the
        ' ExpenseType value.
        purchasetype = TypeComboBox.SelectedItem
    End Sub
    ''--- Enter starts the search
    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the button's click, so it takes the same path as clicking Search.
            SearchButton.PerformClick() : e.Handled = True
        End If
    End Sub
    ''--- Export PDF
    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        If WithPdfRestriction = False Then
            ' The dialog defaults to No, and any answer other than No goes ahead.
            Dim result2 As DialogResult = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (result2 <> System.Windows.Forms.DialogResult.No) Then
                PDFBind("EXPORT")
            End If
        End If
    End Sub
    ''--- Print
    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If WithPdfRestriction = False Then
            Dim result2 As DialogResult = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (result2 <> System.Windows.Forms.DialogResult.No) Then
                PDFBind("PRINT")
            End If
        End If
    End Sub
    ''--- Email
    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If WithPdfRestriction = False Then
            Dim result2 As DialogResult = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (result2 <> System.Windows.Forms.DialogResult.No) Then
                PDFBind("EMAIL")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared by PDF export, print and email. The action string is passed unchanged to
    ''' InvoicePrinter2.HandleReportAction, which acts on the rendered report.
    ''' </summary>
    Private Sub PDFBind(ByVal action As String)

        ''--- fill report table
        CreateReport()

        '' --- Check for data 
        If dtreport.Rows.Count <= 0 Then
            ' dtreport reflects the last finished search; when it has no rows, nothing is
            ' rendered.
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If

        ''--- Fill Company information
        ldt = BillingData.GetHeaderPrintData("")

        '' --- Create a report using the ReportViewer control
        Dim viewer As New Microsoft.Reporting.WinForms.LocalReport

        Try

            '' --- Add a datasource
            viewer.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ldt))
            ' These names must match the datasets defined in the embedded report: DataSet1 gets
            ' the company header rows and DataSet2 the expense rows.
            viewer.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", dtreport))

            ' The layout is loaded from an embedded resource, so this name must include the
            ' assembly's default namespace and the .rdlc file name.
            viewer.ReportEmbeddedResource = "ZalvoVia.rptpurchasebillsreport.rdlc"
            Dim printname As New ReportParameter("documentTitle", "INDIRECT EXPENSES REPORT")
            ' The period shown comes from the last search's date range, not from the pickers as
            ' they stand when the export runs.
            Dim ldate As New ReportParameter("timePeriod", "From " & Format(purchasefrom, "dd-MM-yyyy") & " to " & Format(purchaseupto, "dd-MM-yyyy"))
            Dim allpara() As ReportParameter = {ldate, printname}
            viewer.SetParameters(allpara)

            ''--- Create Temp Folder
            Dim tempDirPath As String = String.Empty
            tempDirPath = Path.Combine(System.IO.Path.GetTempPath, "ZalvoVia")
            ' The ZalvoVia temp folder is deleted and recreated on every run, so only the latest
            ' file stays there. A failure to delete it lands in the Catch below.
            If Not System.IO.Directory.Exists(tempDirPath) Then
                System.IO.Directory.CreateDirectory(tempDirPath)
            Else
                System.IO.Directory.Delete(tempDirPath, True)
                System.IO.Directory.CreateDirectory(tempDirPath)
            End If

            ' Dashes become underscores, giving file names shaped like
            ' Indirect_Expenses_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            Dim fromdaydate As String = Format(purchasefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim todaydate As String = Format(purchaseupto, "dd-MM-yyyy").Replace("-", "_")

            Dim filename As String = "Indirect_Expenses_" & fromdaydate & "_to_" & todaydate & ".pdf"
            PDFFilePath = tempDirPath & "\" & filename
            ' HandleReportAction returns a status string. SUCCESS, INVALID and FILE IN USE are
            ' handled below; any other value shows nothing.
            Dim status As String = InvoicePrinter2.HandleReportAction(action, tempDirPath, filename, PDFFilePath, viewer, "", "")
            Me.Cursor = Cursors.Default
            If status = "SUCCESS" Then
                ' Only EXPORT confirms success; print and email show no message here.
                If action = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            ElseIf status = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ElseIf status = "FILE IN USE" Then
                MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The LocalReport is disposed on every path, including failures.
            viewer.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Exports dtreport to an .xlsx file the user chooses, then opens it; the whole handler is
    ''' skipped under WithPdfRestriction.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click

        '------------ If limited edition then return
        If WithPdfRestriction = False Then

            '--- Create DataTable
            CreateReport()

            '' --- Check for data
            If dtreport.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            End If

            '' --- Prompt final user confirmation
            Dim result As DialogResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (result = System.Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If

            Try

                ''-------Initialize the excel file
                Dim pck As New ExcelPackage

                '' --- Create new worksheet
                Dim sheet As ExcelWorksheet = pck.Workbook.Worksheets.Add("Indirect Expenses")

                '' --- Load data
                sheet.Cells("A1").LoadFromDataTable(dtreport, True)
                ' LoadFromDataTable above wrote dtreport's Col1 to Col7 names into row 1 and the
                ' data from row 2 down; this font applies to every cell.
                sheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                '' --- Column widths and alignment
                sheet.Column(1).Width = 10 '--- S.No.
                ' Column numbers are 1-based and follow dtreport's column order.
                sheet.Column(2).Width = 15 '--- Type
                sheet.Column(3).Width = 15 '--- Date
                sheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                sheet.Column(4).Width = 15 '--- Bill No.
                sheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                sheet.Column(5).Width = 40 '--- Supplier
                sheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                sheet.Column(6).Width = 20 '--- Total Amount
                sheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                sheet.Column(7).Width = 60 '--- Remarks
                sheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left

                '' --- Header text
                sheet.Cells("A1").Value = "S.No."
                ' These header texts replace the Col1 to Col7 names that LoadFromDataTable placed
                ' in row 1.
                sheet.Cells("B1").Value = "Type"
                sheet.Cells("C1").Value = "Date"
                sheet.Cells("D1").Value = "Bill No."
                sheet.Cells("E1").Value = "Supplier"
                sheet.Cells("F1").Value = "Total Amount"
                sheet.Cells("G1").Value = "Remarks"

                ''--- Style The Header
                Dim ColumnNames = sheet.Cells("A1:XFD1")
                ' A1:XFD1 runs across the whole first row up to the last column a worksheet
                ' allows, so the header style covers all of it.
                ColumnNames.Style.Font.Bold = True
                ColumnNames.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                ColumnNames.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                ColumnNames.Style.Fill.PatternType = ExcelFillStyle.Solid
                ColumnNames.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                Dim saveFileDialog1 As New SaveFileDialog()
                Dim fromdaydate As String = Format(purchasefrom, "dd-MM-yyyy").Replace("-", "_")
                Dim todaydate As String = Format(purchaseupto, "dd-MM-yyyy").Replace("-", "_")
                saveFileDialog1.FileName = "Indirect_Expenses_" & fromdaydate & "_to_" & todaydate
                saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFileDialog1.FilterIndex = 1
                If saveFileDialog1.ShowDialog = DialogResult.OK Then
                    ' The target file is created and closed first, then overwritten with the bytes
                    ' of the complete workbook.
                    Dim s As FileStream = File.Create(saveFileDialog1.FileName)
                    s.Close()
                    File.WriteAllBytes(saveFileDialog1.FileName, pck.GetAsByteArray)
                    s.Dispose()
                    Me.Cursor = Cursors.Default
                    ' Opens the saved workbook in whatever application the system links to its
                    ' file type.
                    System.Diagnostics.Process.Start(saveFileDialog1.FileName)
                End If
                Me.Cursor = Cursors.Default

                ColumnNames.Dispose() : sheet.Dispose() : pck.Dispose()

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                '' --- Show error
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
