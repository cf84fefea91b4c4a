' Builds a supplier-wise purchase report for a chosen date range and keyword, shows it in a grid,
' and lets the user export it to PDF, print it, email it or save it to Excel. A search first
' copies the keyword and dates into fields. A background worker then queries purchase lines and
' groups them by supplier into the grid table: a heading row, one row per product line and a TOTAL
' row for each supplier. The worker also flattens that table into an all-string report table. The
' completion handler binds the grid and fills the summary labels, while every export path reads
' only the flattened table, so it needs a finished search first. Closing the form during a search
' is put off until the worker completes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports Microsoft.Reporting.WinForms
Imports System.IO

Public Class SupplierPurchaseSummaryForm

    ''' <summary>
    ''' Connection string read once; the worker opens its own connection from it on every search.
    ''' </summary>
    Dim ssql As String = BillingData.GetConnectionString()
    Dim sconn As SqlCeConnection = New SqlCeConnection(ssql)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, used only for the placeholder labels shown while a
    ''' search runs; the final labels use Defaults.CurrencySymbol instead.
    ''' </summary>
    Dim scurrency As String = System.Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Raw rows from the last query, one per purchase line; the completion handler checks its row
    ''' count to choose between the grid and the no-records image.
    ''' </summary>
    Dim sdtsearch As DataTable
    ''' <summary>
    ''' All-string copy of the grid table that feeds the report and the Excel export; its ten
    ''' columns are added once in Load and its rows are refilled on each search.
    ''' </summary>
    Dim sdtoutput As New DataTable
    ''' <summary>
    ''' Grid data source, recreated by SetDatasourceSchema before each search and filled by the
    ''' worker.
    ''' </summary>
    Dim sdt As DataTable
    ''' <summary>
    ''' Set when the user closes the form mid-search, so the completion handler can finish the
    ''' close.
    ''' </summary>
    Dim bfrmclosewhilebgworkerbusy As Boolean = False
    ''' <summary>
    ''' Holds the trimmed keyword text, copied from the text box before the worker starts so the
    ''' worker never touches the control.
    ''' </summary>
    Dim soutputtimeperiod As String = String.Empty
    ''' <summary>
    ''' Date-only bounds of the search; also used for the report period parameter and the export
    ''' file names.
    ''' </summary>
    Dim sfromdate, stodate As Date
    ''' <summary>
    ''' Number of distinct suppliers found, counted once per heading row.
    ''' </summary>
    Dim sclientcount As Integer = 0
    ''' <summary>
    ''' Running sum of every line amount after discount, tax and cess, across all suppliers.
    ''' </summary>
    Dim stotaltaxableamount As Decimal = 0.0
    ''' <summary>
    ''' Set in the Shown handler; when True the export, print, email and Excel buttons return
    ''' without doing anything.
    ''' </summary>
    Dim brestricttoedition As Boolean = False
    ''' <summary>
    ''' Header data for the report's first dataset, reloaded on each export.
    ''' </summary>
    Dim sbillprintdt As New DataTable
    Dim spdffilepath As String = String.Empty

    Private Sub SupplierPurchaseSummaryForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' In admin mode the form closes at once and then shows the edition message.
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Checking User Rights
        If UserRights.IsAllowed("supplierwise_purchase_summary_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' The default range starts seven days back and ends now, the same range as the 7 Days and
        ' Reset buttons.
        Me.DtpFrom.Value = AppUtilities.AddDaysTo(Now, -7)
        Me.DtpUpto.Value = Now()
        sfromdate = DtpFrom.Value.Date
        stodate = DtpUpto.Value.Date
        ImageLoading.Visible = False
        ImageNoRecords.Visible = True
        DataGridView1.Visible = False

        ' The report table's columns are added only here; calling SetOutputTableSchema a second
        ' time would throw, because the column names would already exist. Both schemas must exist
        ' before SearchData starts the worker.
        SetOutputTableSchema()
        SearchData()
    End Sub

    'Creating rpt datasource table schema
    Private Sub SetOutputTableSchema()
        ' Ten generic string columns map by position to the report's fields: serial, particulars,
        ' bill number, date, quantity, unit price, discount, tax, cess and amount.
        sdtoutput.Columns.Add("Col1", GetType(String))
        sdtoutput.Columns.Add("Col2", GetType(String))
        sdtoutput.Columns.Add("Col3", GetType(String))
        sdtoutput.Columns.Add("Col4", GetType(String))
        sdtoutput.Columns.Add("Col5", GetType(String))
        sdtoutput.Columns.Add("Col6", GetType(String))
        sdtoutput.Columns.Add("Col7", GetType(String))
        sdtoutput.Columns.Add("Col8", GetType(String))
        sdtoutput.Columns.Add("Col9", GetType(String))
        sdtoutput.Columns.Add("Col10", GetType(String))
    End Sub

    'Creating grid datasource table schema
    Private Sub SetDatasourceSchema()
        ' A fresh table is built for each search. Columns 10 and 11 (isBold, SupplierId) are
        ' hidden in the grid. UnitPrice and Amount are Decimal so the grid can format them with
        ' the en-IN provider; everything else is display text.
        sdt = New DataTable
        sdt.Columns.Add("SNo", GetType(String))
        sdt.Columns.Add("Particulars", GetType(String))
        sdt.Columns.Add("InvoiceNo", GetType(String))
        sdt.Columns.Add("TranDate", GetType(String))
        sdt.Columns.Add("Qty", GetType(String))
        sdt.Columns.Add("UnitPrice", GetType(Decimal))
        sdt.Columns.Add("Discount", GetType(String))
        sdt.Columns.Add("Tax", GetType(String))
        sdt.Columns.Add("Cess", GetType(String))
        sdt.Columns.Add("Amount", GetType(Decimal))
        sdt.Columns.Add("isBold", GetType(Boolean))
        sdt.Columns.Add("SupplierId", GetType(String))
    End Sub

    ''' <summary>
    ''' Resets the summary labels to zero, shows the loading image, builds a fresh grid table and
    ''' hands the work to BackgroundSearch; results arrive in RunWorkerCompleted.
    ''' </summary>
    Private Sub SearchData()

        ' Only one search may run at a time; a second request while the worker is busy is refused
        ' with a message, not queued.
        If Me.BackgroundSearch.IsBusy <> True Then
            LblTotal.Text = scurrency & "0.00"
            LblClientCount.Text = "Supplier Count : 0"
            LblAvgSale.Text = "Avg. Supplier Purchase : " & scurrency & " 0.00"
            ImageLoading.Visible = True                     'Showing loading image
            ImageNoRecords.Visible = False                  'Disabling record not found image
            DataGridView1.Visible = False                   'Hiding datagrid
            ' The keyword and dates are copied into fields here because DoWork runs on another
            ' thread and reads only these fields.
            soutputtimeperiod = Trim(TxtKeyword.Text)
            SetDatasourceSchema()

            sfromdate = DtpFrom.Value.Date
            stodate = DtpUpto.Value.Date

            Me.BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread: fetches the purchase lines, builds the grouped grid rows and the
    ''' totals, then flattens them into the report table.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundSearch.DoWork

        Using sconn As SqlCeConnection = New SqlCeConnection(ssql) 'For preventing 'cross thread operation' error
            ' Joins each purchase line to its product and each purchase to its supplier. It keeps
            ' non-deleted rows inside the inclusive date range whose supplier name, address or
            ' contact number contains the keyword; an empty keyword gives '%%', which matches any
            ' non-null value. Purchases with no matching supplier row have NULL in all three
            ' columns, so they fail every LIKE test. Ordering by supplier Id keeps each supplier's
            ' lines together, which the grouping loop below relies on.
            Dim ssqlquery As String = "SELECT P.Id, P.PurchaseId, P.PBillNo, P.PurchaseDate, P.SupplierId, S.CompanyName, S.ContactNo, PM.ProductName, PP.Qty, PP.PurchasePrice, " &
                "PP.Discount, PP.TotalPrice, PP.IGSTRate, PP.CessRate, PP.PriceBeforeDiscount from PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PP.ProductId = PM.Id, ProductPurchases P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id " &
                "WHERE P.Deleted = 0 and PP.Deleted = 0 and P.Id = PP.PurchaseTranId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and (S.CompanyName like @SearchKeyword OR S.Address like @SearchKeyword OR S.ContactNo like @SearchKeyword) " &
                "Order By S.Id ASC"

            Using scmd As SqlCeCommand = New SqlCeCommand(ssqlquery, sconn)

                With scmd
                    ' Wildcards are added around the keyword here, so the user types plain text;
                    ' the parameter names match the @ placeholders in the query.
                    .Parameters.AddWithValue("SearchKeyword", "%" & soutputtimeperiod & "%")
                    .Parameters.AddWithValue("FromDate", sfromdate)
                    .Parameters.AddWithValue("ToDate", stodate)
                End With

                Using sda As SqlCeDataAdapter = New SqlCeDataAdapter(scmd)
                    sdtsearch = New DataTable
                    sda.Fill(sdtsearch)
                End Using
            End Using
        End Using

        ' The totals must be reset because they are form fields that carry over from the previous
        ' search.
        sdt.Clear()
        stotaltaxableamount = 0
        sclientcount = 0

        Dim iserialnumber, icountdt As Integer
        Dim dqty, damount, dcalcamount, dtaxablevalue, dsupplierqty, dsuppliertotal As Decimal
        Dim sdiscount, igstrate, cessrate, IGSTString, CESSString, DiscountString, sbillno As String
        iserialnumber = 1
        dqty = 0
        damount = 0
        sdiscount = String.Empty
        igstrate = String.Empty
        cessrate = String.Empty
        dcalcamount = 0
        dtaxablevalue = 0
        dsupplierqty = 0
        dsuppliertotal = 0
        ' icountdt counts down the rows left to process, so the loop knows when it has reached the
        ' last row and must write the final TOTAL row.
        icountdt = sdtsearch.Rows.Count
        IGSTString = String.Empty
        CESSString = String.Empty
        DiscountString = String.Empty
        sbillno = String.Empty

        For Each dr As DataRow In sdtsearch.Rows
            dqty = 0
            damount = 0
            sdiscount = String.Empty
            igstrate = String.Empty
            cessrate = String.Empty
            dcalcamount = 0
            dtaxablevalue = 0

            ' A supplier is new when no grid row yet carries its SupplierId. Heading and TOTAL
            ' rows carry the id and product rows carry an empty string, so the lookup only ever
            ' matches group rows. Because the query orders by supplier Id, the first row of each
            ' supplier takes this branch and the rest take the Else branch.
            If sdt.Rows.IndexOf(sdt.Select(String.Format("SupplierId = '{0}'", dr("SupplierId"))).FirstOrDefault()) < 0 Then
                'New supplier: closing the previous supplier with its total row
                If iserialnumber <> 1 Then
                    ' The serial number is still 1 only before the first supplier, so no TOTAL row
                    ' is written ahead of the first heading.
                    sdt.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(dsupplierqty), Nothing,
                                 String.Empty, String.Empty, String.Empty, dsuppliertotal, True, dr("SupplierId"))
                    dsuppliertotal = 0
                    dsupplierqty = 0
                End If

                'Supplier heading row
                sdt.Rows.Add(iserialnumber, dr("CompanyName"), String.Empty, String.Empty, String.Empty, Nothing,
                             String.Empty, String.Empty, String.Empty, Nothing, True, dr("SupplierId"))
                ' The serial number counts suppliers, not lines, and appears only on heading rows;
                ' CellFormatting and PrepareOutputDatasource use a non-empty SNo to recognise
                ' those rows.
                iserialnumber = iserialnumber + 1
                sclientcount = sclientcount + 1

                ' Val returns 0 for null or non-numeric text, so a missing quantity or rate adds
                ' nothing instead of failing.
                dqty = CDec(Val(dr("Qty").ToString()))
                sdiscount = CStr(Val(dr("Discount").ToString()))
                igstrate = CStr(Val(dr("IGSTRate").ToString()))
                cessrate = CStr(Val(dr("CessRate").ToString()))

                ' When PriceBeforeDiscount is null, PurchasePrice is used as the net price and no
                ' discount is applied; otherwise the discount percentage comes off
                ' PriceBeforeDiscount.
                If dr("PriceBeforeDiscount") Is DBNull.Value Then
                    damount = CDec(Val(dr("PurchasePrice").ToString()))
                Else
                    damount = CDec(Val(dr("PriceBeforeDiscount").ToString()))
                    dcalcamount = damount * Val(sdiscount) / 100
                    damount = damount - dcalcamount
                End If

                ' IGST and cess are both computed on the net price before tax, then the per-unit
                ' total is multiplied by the quantity. Example: price before discount 100 with
                ' discount 10 gives 90; IGST 18% adds 16.2; cess 1% on 90 adds 0.9; 107.1 times
                ' quantity 2 gives 214.2.
                dtaxablevalue = damount
                dcalcamount = damount * Val(igstrate) / 100
                damount = damount + dcalcamount
                dcalcamount = dtaxablevalue * Val(cessrate) / 100
                damount = damount + dcalcamount
                damount = damount * dqty
                ' The first line of a supplier starts the group's quantity and amount afresh
                ' instead of adding to them.
                dsupplierqty = dqty
                dsuppliertotal = damount
                stotaltaxableamount = stotaltaxableamount + damount

                ' Rate columns are shown as stored with a percent sign appended; null or empty
                ' values show as blank cells.
                If dr("CessRate") IsNot DBNull.Value Then
                    If dr("CessRate") = "" Then
                        CESSString = String.Empty
                    Else
                        CESSString = dr("CessRate").ToString() & "%"
                    End If
                Else
                    CESSString = String.Empty
                End If

                If dr("IGSTRate") IsNot DBNull.Value Then
                    If dr("IGSTRate") = "" Then
                        IGSTString = String.Empty
                    Else
                        IGSTString = dr("IGSTRate").ToString() & "%"
                    End If
                Else
                    IGSTString = String.Empty
                End If

                If dr("Discount") IsNot DBNull.Value Then
                    If dr("Discount") = "" Then
                        DiscountString = String.Empty
                    Else
                        DiscountString = dr("Discount").ToString() & "%"
                    End If
                Else
                    DiscountString = String.Empty
                End If

                ' The bill column shows the purchase id, followed by the supplier's bill number in
                ' brackets when one is recorded.
                sbillno = dr("PurchaseId").ToString()
                If dr("PBillNo") IsNot DBNull.Value Then
                    If dr("PBillNo").ToString() <> "" Then
                        sbillno = sbillno & (" (No.: " & dr("PBillNo") & ")")
                    End If
                End If

                ' The unit price shown is the one the amount was computed from. The line amount is
                ' rounded to 2 places for display, while the unrounded value goes into the totals.
                If dr("PriceBeforeDiscount") Is DBNull.Value Then
                    sdt.Rows.Add(String.Empty, dr("ProductName").ToString(), sbillno, Format(dr("PurchaseDate"), "dd-MMM-yy"), dr("Qty").ToString(),
                                 dr("PurchasePrice").ToString(), DiscountString, IGSTString, CESSString, Math.Round(damount, 2), False, String.Empty)
                Else
                    sdt.Rows.Add(String.Empty, dr("ProductName").ToString(), sbillno, Format(dr("PurchaseDate"), "dd-MMM-yy"), dr("Qty").ToString(),
                                 dr("PriceBeforeDiscount").ToString(), DiscountString, IGSTString, CESSString, Math.Round(damount, 2), False, String.Empty)
                End If

                ' When this was the last query row, its supplier's group is closed here, because
                ' no later new supplier will close it.
                icountdt = icountdt - 1
                If icountdt = 0 Then
                    sdt.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(dsupplierqty), Nothing,
                                 String.Empty, String.Empty, String.Empty, dsuppliertotal, True, dr("SupplierId"))
                End If
            Else
                'Existing supplier: adding the product row to its group
                dqty = CDec(Val(dr("Qty").ToString()))
                sdiscount = CStr(Val(dr("Discount").ToString()))
                igstrate = CStr(Val(dr("IGSTRate").ToString()))
                cessrate = CStr(Val(dr("CessRate").ToString()))

                If dr("PriceBeforeDiscount") Is DBNull.Value Then
                    damount = CDec(Val(dr("PurchasePrice").ToString()))
                Else
                    damount = CDec(Val(dr("PriceBeforeDiscount").ToString()))
                    dcalcamount = damount * Val(sdiscount) / 100
                    damount = damount - dcalcamount
                End If

                dtaxablevalue = damount
                dcalcamount = damount * Val(igstrate) / 100
                damount = damount + dcalcamount
                dcalcamount = dtaxablevalue * Val(cessrate) / 100
                damount = damount + dcalcamount
                damount = damount * dqty
                ' Unlike the first line of a group, later lines add to the supplier's running
                ' quantity and amount.
                dsupplierqty = dsupplierqty + dqty
                dsuppliertotal = dsuppliertotal + damount
                stotaltaxableamount = stotaltaxableamount + damount

                If dr("CessRate") IsNot DBNull.Value Then
                    If dr("CessRate") = "" Then
                        CESSString = String.Empty
                    Else
                        CESSString = dr("CessRate").ToString() & "%"
                    End If
                Else
                    CESSString = String.Empty
                End If

                If dr("IGSTRate") IsNot DBNull.Value Then
                    If dr("IGSTRate") = "" Then
                        IGSTString = String.Empty
                    Else
                        IGSTString = dr("IGSTRate").ToString() & "%"
                    End If
                Else
                    IGSTString = String.Empty
                End If

                If dr("Discount") IsNot DBNull.Value Then
                    If dr("Discount") = "" Then
                        DiscountString = String.Empty
                    Else
                        DiscountString = dr("Discount").ToString() & "%"
                    End If
                Else
                    DiscountString = String.Empty
                End If

                sbillno = dr("PurchaseId").ToString()
                If dr("PBillNo") IsNot DBNull.Value Then
                    If dr("PBillNo").ToString() <> "" Then
                        sbillno = sbillno & (" (No.: " & dr("PBillNo") & ")")
                    End If
                End If

                If dr("PriceBeforeDiscount") Is DBNull.Value Then
                    sdt.Rows.Add(String.Empty, dr("ProductName").ToString(), sbillno, Format(dr("PurchaseDate"), "dd-MMM-yy"), dr("Qty").ToString(),
                                 dr("PurchasePrice").ToString(), DiscountString, IGSTString, CESSString, Math.Round(damount, 2), False, String.Empty)
                Else
                    sdt.Rows.Add(String.Empty, dr("ProductName").ToString(), sbillno, Format(dr("PurchaseDate"), "dd-MMM-yy"), dr("Qty").ToString(),
                                 dr("PriceBeforeDiscount").ToString(), DiscountString, IGSTString, CESSString, Math.Round(damount, 2), False, String.Empty)
                End If

                ' Same last-row check as in the other branch, so the final supplier is closed
                ' whichever branch handles the last row.
                icountdt = icountdt - 1
                If icountdt = 0 Then
                    sdt.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(dsupplierqty), Nothing,
                                 String.Empty, String.Empty, String.Empty, dsuppliertotal, True, dr("SupplierId"))
                End If
            End If
        Next

        ' Runs on the worker thread as well, so the report table is ready by the time the
        ' completion handler fires.
        PrepareOutputDatasource()
    End Sub

#Region "Exception Handled"

    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' A close requested mid-search was cancelled in FormClosing; calling Close now goes
        ' through because the worker is no longer busy.
        If bfrmclosewhilebgworkerbusy = True Then
            'Closing the current form since close command was passed when the background worker was busy
            Me.Close()
            bfrmclosewhilebgworkerbusy = False  ' Reset the flag
        ElseIf e.Error IsNot Nothing Then
            ImageLoading.Visible = False
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
            sdtoutput.Clear()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ImageLoading.Visible = False
            ' Indexes 5 and 9 are the Decimal UnitPrice and Amount columns; the provider gives
            ' them en-IN number conventions.
            DataGridView1.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN") 'Unit Price
            DataGridView1.Columns(9).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN") 'Total Price
            DataGridView1.RowTemplate.Height = 30
            ' Binding happens here on the UI thread, not in DoWork.
            DataGridView1.DataSource = sdt
            DataGridView1.ClearSelection()
            ' Hides isBold and SupplierId, which only drive formatting and grouping.
            DataGridView1.Columns(10).Visible = False
            DataGridView1.Columns(11).Visible = False
            ' The count of raw query rows, not grid rows, decides whether anything is shown.
            If sdtsearch.Rows.Count > 0 Then                     'Report data available. ready for print/email/export publish
                ImageNoRecords.Visible = False
                DataGridView1.Visible = True
            Else                                                    'No report data available
                ImageNoRecords.Visible = True
                DataGridView1.Visible = False
            End If

            LblTotal.Text = "Total : " & Defaults.CurrencySymbol & " " & stotaltaxableamount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            LblClientCount.Text = "Supplier Count : " & sclientcount
            If sclientcount > 0 Then
                ' The average is the grand total divided by the supplier count, rounded to 2
                ' places; for example, 1000 over 3 suppliers gives 333.33. The count check avoids
                ' dividing by zero, and with no suppliers the label keeps the placeholder set in
                ' SearchData.
                Dim davgtotal As Decimal = Math.Round(stotaltaxableamount / sclientcount, 2)
                LblAvgSale.Text = "Avg. Supplier Purchase Sale : " & Defaults.CurrencySymbol & " " & davgtotal.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            End If
        End If
    End Sub

#End Region

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        SearchData()
    End Sub

    ''' <summary>
    ''' Styles each row from its data. Heading rows (non-empty SNo) get the InactiveCaption
    ''' background and bold text. TOTAL rows (empty SNo with isBold set) get a white background with
    ''' bold red particulars, quantity and amount. Product rows stay white and regular.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Dim sdrview As DataRowView
        If e.RowIndex >= 0 AndAlso e.RowIndex <= sdt.Rows.Count - 1 Then
            ' Reads through DefaultView, so the row index follows the order the grid shows when
            ' the view is sorted.
            sdrview = sdt.DefaultView(e.RowIndex)
            If Not sdrview("SNo") = String.Empty Then
                DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = SystemColors.InactiveCaption

                If sdrview("isBold") Then
                    DataGridView1.Rows(e.RowIndex).DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
                End If
            Else
                DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                If sdrview("isBold") Then
                    DataGridView1.Rows(e.RowIndex).DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
                    DataGridView1.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                    DataGridView1.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
                    DataGridView1.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts each grid row into ten display strings for the report and the Excel export, reading
    ''' through DefaultView so the output follows any sort applied to the grid.
    ''' </summary>
    Private Sub PrepareOutputDatasource()
        Dim ssno, sparticulars, spbillno, spdate, sqty, sprice, sdiscount, igsttax, scess, stotalamount As String
        ssno = String.Empty
        sparticulars = String.Empty
        spbillno = String.Empty
        spdate = String.Empty
        sqty = String.Empty
        sprice = String.Empty
        sdiscount = String.Empty
        igsttax = String.Empty
        scess = String.Empty
        stotalamount = String.Empty

        ' Rows are cleared but columns are not, so the schema from Load is kept across searches.
        sdtoutput.Clear()

        For Each dr As DataRow In sdt.DefaultView.ToTable().Rows

            'Exporting datagrid rows to rpt datasource table
            ssno = dr("SNo").ToString
            sparticulars = dr("Particulars").ToString
            spbillno = dr("InvoiceNo").ToString
            spdate = dr("TranDate").ToString
            sqty = dr("Qty").ToString

            ' Heading rows carry only the serial and supplier name, so price and amount are
            ' blanked; TOTAL rows keep the amount but blank the unit price.
            If Not ssno = String.Empty Then
                sprice = String.Empty
            Else
                If sparticulars = "TOTAL" Then
                    sprice = String.Empty
                Else
                    ' Val turns the Decimal's text back into a number, which is formatted with
                    ' en-IN grouping; for example, 250000 becomes 2,50,000.00.
                    sprice = Val(dr("UnitPrice").ToString()).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) 'Unit Price
                End If
            End If

            sdiscount = dr("Discount").ToString
            igsttax = dr("Tax").ToString
            scess = dr("Cess").ToString

            If Not ssno = String.Empty Then
                stotalamount = String.Empty
            Else
                ' For TOTAL rows this is the group's summed amount; for product rows it is the
                ' rounded line amount.
                stotalamount = Val(dr("Amount").ToString).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) 'Total PRice
            End If

            'Adding row to rpt datasource table
            sdtoutput.Rows.Add(ssno, sparticulars, spbillno, spdate, sqty, sprice, sdiscount, igsttax, scess, stotalamount)
        Next
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BtnToday.Click
        ' The quick-range buttons set the pickers and go through the search button, so SearchData
        ' re-reads the dates from the pickers.
        DtpFrom.Value = Now()
        DtpUpto.Value = Now()
        BtnSearch.PerformClick()
    End Sub

    Private Sub btnyesterday_Click(sender As Object, e As EventArgs) Handles BtnYesterday.Click
        DtpFrom.Value = AppUtilities.AddDaysTo(Now, -1)
        DtpUpto.Value = AppUtilities.AddDaysTo(Now, -1)
        BtnSearch.PerformClick()
    End Sub

    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles Btn7Days.Click
        DtpFrom.Value = AppUtilities.AddDaysTo(Now, -7)
        DtpUpto.Value = Now()
        BtnSearch.PerformClick()
    End Sub

    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles Btn30Days.Click
        DtpFrom.Value = AppUtilities.AddDaysTo(Now, -30)
        DtpUpto.Value = Now()
        BtnSearch.PerformClick()
    End Sub

    Private Sub btnsearchreset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        ' Reset clears the keyword and returns to the default seven-day range from Load.
        TxtKeyword.Text = ""
        DtpFrom.Value = AppUtilities.AddDaysTo(Now, -7)
        DtpUpto.Value = Now()
        sfromdate = DtpFrom.Value.Date
        stodate = DtpUpto.Value.Date
        BtnSearch.PerformClick()
    End Sub

    Private Sub SupplierPurchaseSummaryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub SupplierPurchaseSummaryForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled and the form disabled while the worker finishes; the flag tells
        ' the completion handler to close the form then.
        If BackgroundSearch.IsBusy = True Then
            bfrmclosewhilebgworkerbusy = True               'Setting the flag as close command was passed when the background worker was busy
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtKeyword.KeyDown
        ' Enter in the keyword box runs the search; Handled stops the key from going any further.
        If e.KeyCode = Keys.Enter Then
            BtnSearch.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles BtnExportPdf.Click
        ' Restricted sessions return silently here; the tooltips set in Shown explain why.
        If brestricttoedition = True Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'Export PDF
        ExportPrintEmail("EXPORT")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If brestricttoedition = True Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'Print PDF
        ExportPrintEmail("PRINT")
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles BtnEmail.Click
        If brestricttoedition = True Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'Send email
        ExportPrintEmail("EMAIL")
    End Sub

#Region "Export, Print, Email"

    Private Sub ExportPrintEmail(sbuttonflag As String)
        ' Export, print and email all read sdtoutput, so they need a completed search with at
        ' least one row.
        If sdtoutput.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        sbillprintdt = BillingData.GetHeaderPrintData("")

        Dim report As New LocalReport
        Try

            'Preparing report datasource
            report.DataSources.Add(New ReportDataSource("DataSet1", sbillprintdt))
            report.DataSources.Add(New ReportDataSource("DataSet2", sdtoutput))

            'Preparing report parameters
            report.ReportEmbeddedResource = "ZalvoVia.rptclientwisesalessummary.rdlc"
            ' The period parameter shows the searched dates in dd-MM-yyyy form.
            Dim rptparameterperiod As New ReportParameter("timePeriod", "From " & Format(sfromdate, "dd-MM-yyyy") & " to " & Format(Me.stodate, "dd-MM-yyyy"))
            Dim rptparameterheading As New ReportParameter("documentTitle", "SUPPLIERWISE PURCHASE SUMMARY")
            Dim rptparameterall() As ReportParameter = {rptparameterperiod, rptparameterheading}
            report.SetParameters(rptparameterall)

            'Export path and filename
            Dim sfilepath As String = String.Empty
            ' The app's temp folder is wiped and recreated on every run, so only the latest
            ' generated PDF is kept there.
            sfilepath = Path.Combine(Path.GetTempPath(), "ZalvoVia")
            If Not Directory.Exists(sfilepath) Then
                Directory.CreateDirectory(sfilepath)
            Else
                Directory.Delete(sfilepath, True)
                Directory.CreateDirectory(sfilepath)
            End If

            'File Name format : Supplierwise_Purchase_Summary_DD_MM_YYYY_to_DD_MM_YYYY (From Date and To Date)
            Dim sfromdat, stodate, sfilename As String

            sfromdat = Format(sfromdate, "dd-MM-yyyy").Replace("-", "_")
            ' The local stodate shadows the field, so Me.stodate is needed to read the searched
            ' end date.
            stodate = Format(Me.stodate, "dd-MM-yyyy").Replace("-", "_")
            sfilename = "Supplierwise_Purchase_Summary_" & sfromdat & "_to_" & stodate & ".pdf"

            'Exporting the report to pdf
            spdffilepath = sfilepath & "\" & sfilename
            ' The same call handles all three actions, chosen by the flag; its result string picks
            ' the message below, and only an export gets a success message.
            Dim sresult As String = InvoicePrinter2.HandleReportAction(sbuttonflag, sfilepath, sfilename, spdffilepath, report, "", "")
            report.Dispose()
            Me.Cursor = Cursors.Default

            If sresult = "SUCCESS" Then
                If sbuttonflag = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf sresult = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf sresult = "FILE IN USE" Then
                MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' The report is disposed on both the success path and the failure path.
            report.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Export Excel"

    ''' <summary>
    ''' Builds an Excel workbook from the report table and saves it wherever the user chooses.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles BtnExcelExport.Click
        If brestricttoedition = True Then Exit Sub

        'Checking datasource table for row count
        If sdtoutput.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Exit sub if user chooses not to export
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'Exporting data to excel
        Dim oexcel As ExcelPackage = Nothing
        Try
            Dim oexcelworksheets As ExcelWorksheet
            Dim orange As ExcelRange

            oexcel = New ExcelPackage
            oexcelworksheets = oexcel.Workbook.Worksheets.Add("Supplierwise Purchase Summary")

            With oexcelworksheets
                'Loading report data | setting column width
                .Cells("A1").LoadFromDataTable(sdtoutput, True)
                .Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                .Column(1).Width = 10
                Dim sclientcolwidth As Double = 40
                Dim sdatecolwidth As Double = 20
                Dim sbillnocolwidth As Double = 20
                Dim sqtycolwidth As Double = 10
                Dim sunitpricecolwidth As Double = 15
                Dim sdiscountcolwidth As Double = 10
                Dim staxcolwidth As Double = 10
                Dim scsecolwidth As Double = 10
                Dim samouncolwidth As Double = 20
                .Column(2).Width = sclientcolwidth
                .Column(3).Width = sdatecolwidth
                .Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                .Column(4).Width = sbillnocolwidth
                .Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                .Column(5).Width = sqtycolwidth
                .Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                .Column(6).Width = sunitpricecolwidth
                .Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                .Column(7).Width = sdiscountcolwidth
                .Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                .Column(8).Width = staxcolwidth
                .Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                .Column(9).Width = scsecolwidth
                .Column(9).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                .Column(10).Width = samouncolwidth
                .Column(10).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                'Assigning report column header names
                .Cells("A1").Value = "S.No."
                .Cells("B1").Value = "Particulars"
                .Cells("C1").Value = "Bill No."
                .Cells("D1").Value = "Date"
                .Cells("E1").Value = "Quantity"
                .Cells("F1").Value = "Unit Price"
                .Cells("G1").Value = "Discount"
                .Cells("H1").Value = "Tax"
                .Cells("I1").Value = "Cess"
                .Cells("J1").Value = "Amount"

                'Formatting excel column header names
                orange = .Cells("A1:XFD1")
                With orange
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With
            End With

            Dim sfd As SaveFileDialog = New SaveFileDialog()
            Dim sfromdat, stodate As String

            sfromdat = Format(sfromdate, "dd-MM-yyyy").Replace("-", "_")
            stodate = Format(Me.stodate, "dd-MM-yyyy").Replace("-", "_")
            sfd.FileName = "Supplierwise_Purchase_Summary_" & sfromdat & "_to_" & stodate
            sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            sfd.FilterIndex = 1


            If sfd.ShowDialog() = DialogResult.OK Then
                Dim sfilestream As FileStream = System.IO.File.Create(sfd.FileName)
                sfilestream.Close()
                ' The whole workbook is serialised to bytes and written in one call, and then the
                ' file is opened with the application registered for its extension.
                File.WriteAllBytes(sfd.FileName, oexcel.GetAsByteArray())
                sfilestream.Dispose()
                Me.Cursor = Cursors.Default
                System.Diagnostics.Process.Start(sfd.FileName)
            End If

            ' Cancelling the dialog skips saving but still disposes the package.
            Me.Cursor = Cursors.Default
            orange.Dispose()
            oexcelworksheets.Dispose()
            oexcel.Dispose()
        Catch ex As Exception
            If oexcel IsNot Nothing Then oexcel.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    Private Sub SupplierPurchaseSummaryForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Validating access for restricted features
        If AccessControl.IsAdminMode = True Then
            ' In admin mode without the report.export role, grid selection and clipboard copying
            ' are limited. The export, print, email and Excel handlers are switched off through
            ' brestricttoedition.
            If AccessControl.IsRoleValid("report.export") = False Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView1.MultiSelect = False
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                brestricttoedition = True
                ToolTip1.SetToolTip(BtnExcelExport, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(BtnExportPdf, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(BtnEmail, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(BtnPrint, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub

End Class
