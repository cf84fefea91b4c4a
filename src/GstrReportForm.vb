' Builds three summary tables for a GSTR-3B style report (Table 3.1 outward supplies, Table 4
' input tax credit, Table 5 inward exempt supplies) from a SQL Server Compact database, shows them
' in grids, and exports them to Excel or hands the file to an email form. On load, each table's
' DataTable schema is defined first and then its own BackgroundWorker is started. The worker's
' DoWork queries sales or purchases for the inclusive range _fromDate.._toDate and appends rows.
' RunWorkerCompleted then formats the grid and binds the table. ExportReport writes the three
' filled tables to protected EPPlus worksheets, so its hard-coded cell addresses depend on the row
' order the workers produce.
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO
Imports System.Data.SqlServerCe


Public Class GstrReportForm

    ''' <summary>
    ''' Connection string reused by every query; each query opens its own connection inside a Using
    ''' block.
    ''' </summary>
    Dim ConString As String = BillingData.GetConnectionString()

    Dim ConSQLCE As New SqlCeConnection(ConString)
    ''' <summary>
    ''' When True, each worker's completed handler closes the form and clears the flag instead of
    ''' binding its grid.
    ''' </summary>
    Dim Reset As Boolean = False
    ''' <summary>
    ''' Filled from Defaults.SmtpHost on load; the Table 5 worker compares PlaceofSupply directly
    ''' against Defaults.SmtpHost rather than this field.
    ''' </summary>
    Dim GSTStateCode As String = String.Empty
    ''' <summary>
    ''' Bound as the From and To parameters of every query; both ends are inclusive because the
    ''' filters use &gt;= and &lt;=.
    ''' </summary>
    Friend _fromDate, _toDate As Date
    ''' <summary>
    ''' Shared between the background workers, which add rows, and the UI thread, which binds them
    ''' after the worker completes and exports them to Excel.
    ''' </summary>
    Dim DataTableGSTR31, DataTableGSTR4, DataTableGSTR5, dtstatewise, dthsnwise As New DataTable
    ''' <summary>
    ''' Set by the Shown handler and checked by both link handlers before ExportReport can run.
    ''' </summary>
    Dim ExportDisabled As Boolean = False


    ''' <summary>
    ''' Schema setup must come before each worker starts, because DoWork adds rows whose value count
    ''' and order must match the columns.
    ''' </summary>
    Private Sub frmgstr3b_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In admin mode the form closes and a notice is shown instead of loading any data.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Uses the icon of the running executable as the form icon.
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user without View rights on "gstr3b_report" sees the access-denied message and the
        ' form closes before any query runs.
        If UserRights.IsAllowed("gstr3b_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        GSTStateCode = Defaults.SmtpHost
        loadgstr31()
        loadgstr32()
        ' Setting AutoGenerateColumns after RunWorkerAsync still works: the completed handler is
        ' raised on the UI thread, so it cannot bind the grid until Load has returned.
        Table31Grid.AutoGenerateColumns = False
        intializegstr31binding()
        setempty4table()
        Table4Grid.AutoGenerateColumns = False
        settable5()
        setgstr4databinding()
        Table5Grid.AutoGenerateColumns = False

        ' Tabs are removed from the highest index down so that earlier removals do not shift the
        ' indexes still to be removed (5, then 4, then 3).
        ReportTabs.TabPages.RemoveAt(5)
        ReportTabs.TabPages.RemoveAt(4)
        ReportTabs.TabPages.RemoveAt(3)

    End Sub


    ''' <summary>
    ''' Column order Head, Taxable, IGST, CGST, SGST, CESS must match the six values in each
    ''' Rows.Add of Table31Worker_DoWork, the grid's column indexes 1–5, and Excel columns A–F in
    ''' ExportReport.
    ''' </summary>
    Private Sub loadgstr31()
        DataTableGSTR31.Columns.Add("Head", GetType(String))
        DataTableGSTR31.Columns.Add("Taxable", GetType(Decimal))
        DataTableGSTR31.Columns.Add("IGST", GetType(Decimal))
        DataTableGSTR31.Columns.Add("CGST", GetType(Decimal))
        DataTableGSTR31.Columns.Add("SGST", GetType(Decimal))
        DataTableGSTR31.Columns.Add("CESS", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Starts the Table 3.1 worker only if it is idle, hiding the grid behind a loading image until
    ''' the completed handler rebinds it; otherwise it asks the user to retry.
    ''' </summary>
    Private Sub loadgstr32()

        If Table31Worker.IsBusy <> True Then
            Table31LoadingImage.Visible = True
            Table31NoRecordsImage.Visible = False
            Table31Grid.Visible = False
            Table31Worker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Runs on a background thread and adds five rows. Rows (a), (b) and (c) each merge
    ''' particular-line totals with invoice-level shipping totals. Lines are sorted by CGSTRate
    ''' text: neither '' nor '0' goes to (a), '0' to (b), '' to (c). Shipping is sorted the same way
    ''' by ShippingTaxRate. Rows (d) and (e) are fixed zeros.
    ''' </summary>
    Private Sub Table31Worker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Table31Worker.DoWork

        Dim query As String = String.Empty
        Dim saletotal As Decimal = 0
        Dim igstsale As Decimal = 0
        Dim cgstsale As Decimal = 0
        Dim sgstsale As Decimal = 0
        Dim cessamt As Decimal = 0

        Dim saletotalshipping As Decimal = 0
        Dim igstsaleshipping As Decimal = 0
        Dim cgstsaleshipping As Decimal = 0
        Dim sgstsaleshipping As Decimal = 0
        Dim cessamtshipping As Decimal = 0

        Dim dt As New DataTable()
        ' Joins each sale particular to its invoice for the type and date filters; deleted
        ' particulars are excluded through P.Deleted.
        query = "Select P.Amount, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.IsIGSTInvoice, P.CessRate from SaleInvoiceParticulars P, SaleInvoices S where S.InvoiceType = 'GST' and S.TranDate >= @from and S.TranDate <= @To and P.InvTranId = S.Id and P.Deleted = 0 and Not P.CGSTRate = '' and Not P.CGSTRate = '0'"
        Using ConSQLCE = New SqlCeConnection(ConString)
            Using sqlCom = New SqlCeCommand(query, ConSQLCE)
                With sqlCom
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using sda = New SqlCeDataAdapter(sqlCom)
                        dt = New DataTable()
                        sda.Fill(dt)
                    End Using
                End With
            End Using
        End Using

        ' Every fetched line adds its Amount to the taxable total. Tax is the rate percentage of
        ' Amount, e.g. Amount 1000 at IGSTRate 18 adds 180 to IGST.
        For Each row As DataRow In dt.Rows()
            saletotal += CDec(row("Amount"))
            ' The line's IsIGSTInvoice flag chooses between one IGST rate and separate CGST and
            ' SGST rates, e.g. 1000 at 9 and 9 adds 90 to each of CGST and SGST.
            If CBool(row("IsIGSTInvoice")) = True Then
                If row("IGSTRate").ToString <> "" OrElse row("IGSTRate").ToString <> "0" Then
                    igstsale += (Val(row("IGSTRate")) / 100) * row("Amount")
                End If

            Else
                If row("CGSTRate").ToString <> "" OrElse row("CGSTRate").ToString <> "0" Then
                    cgstsale += (Val(row("CGSTRate")) / 100) * row("Amount")
                End If
                If row("SGSTRate").ToString <> "" OrElse row("SGSTRate").ToString <> "0" Then
                    sgstsale += (Val(row("SGSTRate")) / 100) * row("Amount")
                End If
            End If
            ' A null CessRate is skipped, and only positive rates add cess, e.g. Amount 1000 at
            ' CessRate 1 adds 10.
            If Not row("CessRate") Is DBNull.Value Then
                If (Val(row("CessRate"))) > 0 Then
                    cessamt += (CDec(row("Amount")) * CDec(row("CessRate")) / 100)
                End If
            End If

        Next

        ' Shipping is stored on the invoice header with its own tax rate, so it is fetched
        ' separately; this query keeps invoices with a non-null shipping amount and a rate that is
        ' neither '0', '' nor null.
        query = "Select ShippingAmt, ShippingTaxRate, ShippingCessRate, IGSTAmt from SaleInvoices where InvoiceType = 'GST' and TranDate >= @from and TranDate <= @To and Deleted = 0 and NOT ShippingAmt IS NULL and NOT ShippingTaxRate = '0' and NOT ShippingTaxRate = '' and NOT ShippingTaxRate IS NULL"
        Using ConSQLCE = New SqlCeConnection(ConString)
            Using sqlCom = New SqlCeCommand(query, ConSQLCE)
                With sqlCom
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using sda = New SqlCeDataAdapter(sqlCom)
                        dt = New DataTable()
                        sda.Fill(dt)
                    End Using
                End With
            End Using
        End Using

        For Each row As DataRow In dt.Rows()
            ' Every fetched invoice's shipping amount goes into the taxable total, whether or not
            ' tax is computed for it below.
            saletotalshipping += (Val(row("ShippingAmt")))
            ' An invoice with any IGSTAmt value puts the full shipping rate into IGST; otherwise
            ' the rate is halved between SGST and CGST, e.g. shipping 200 at 18 gives 36 IGST, or
            ' 18 SGST plus 18 CGST.
            If (Not row("IGSTAmt") Is DBNull.Value) Then
                If Not row("ShippingTaxRate") Is DBNull.Value AndAlso (row("ShippingTaxRate").ToString <> "" OrElse row("ShippingTaxRate").ToString <> "0") Then
                    igstsaleshipping += (Val(row("ShippingTaxRate")) / 100) * row("ShippingAmt")
                End If
            Else
                If Not row("ShippingTaxRate") Is DBNull.Value Then
                    sgstsaleshipping += ((Val(row("ShippingAmt")) * Val(Val(row("ShippingTaxRate")) / 2)) / 100)
                    cgstsaleshipping += ((Val(row("ShippingAmt")) * Val(Val(row("ShippingTaxRate")) / 2)) / 100)
                End If
            End If
            ' Shipping cess follows the same rule as line cess: it applies only when the rate is
            ' non-null and positive, e.g. 200 at 1 gives 2.
            If Not row("ShippingCessRate") Is DBNull.Value Then
                If (Val(row("ShippingCessRate"))) > 0 Then
                    cessamtshipping += ((Val(row("ShippingAmt")) * CDec(row("ShippingCessRate"))) / 100)
                End If
            End If

        Next

        ' Shipping totals are folded into the line totals so row (a) reports one combined figure
        ' per column.
        cessamt += cessamtshipping
        cgstsale += cgstsaleshipping
        sgstsale += sgstsaleshipping
        igstsale += igstsaleshipping
        saletotal += saletotalshipping


        DataTableGSTR31.Rows.Add("(a) Outward Taxable  supplies  (other than zero rated, nil rated and exempted)", saletotal, igstsale, cgstsale, sgstsale, cessamt)

        'For (b) Outward Taxable  supplies  (zero rated )
        saletotal = 0
        ' All counters are zeroed so the (b) row does not carry forward the (a) amounts.
        igstsale = 0
        cgstsale = 0
        sgstsale = 0
        cessamt = 0
        saletotalshipping = 0
        igstsaleshipping = 0
        cgstsaleshipping = 0
        sgstsaleshipping = 0
        cessamtshipping = 0

        ' Zero-rated lines are those whose CGSTRate text is exactly '0'.
        query = "Select P.Amount, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.IsIGSTInvoice, P.CessRate from SaleInvoiceParticulars P, SaleInvoices S where S.InvoiceType = 'GST' and S.TranDate >= @from and S.TranDate <= @To and P.InvTranId = S.Id and P.Deleted = 0 and Not P.CGSTRate = '' and P.CGSTRate = '0' and Not P.CGSTRate IS NULL"
        Using ConSQLCE = New SqlCeConnection(ConString)
            Using sqlCom = New SqlCeCommand(query, ConSQLCE)
                With sqlCom
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using sda = New SqlCeDataAdapter(sqlCom)
                        dt = New DataTable()
                        sda.Fill(dt)
                    End Using
                End With
            End Using
        End Using

        ' For zero-rated lines only the taxable amount and cess accumulate; the tax columns stay
        ' zero.
        For Each row As DataRow In dt.Rows()
            saletotal += CDec(row("Amount"))
            If CBool(row("IsIGSTInvoice")) = True Then
                igstsale += 0
            Else
                cgstsale += 0
                sgstsale += 0
            End If
            If Not row("CessRate") Is DBNull.Value Then
                If (Val(row("CessRate"))) > 0 Then
                    cessamt += (CDec(row("Amount")) * CDec(row("CessRate")) / 100)
                End If
            End If

        Next

        ' Zero-rated shipping is shipping whose ShippingTaxRate text is exactly '0'.
        query = "Select ShippingAmt, ShippingTaxRate, ShippingCessRate, IGSTAmt from SaleInvoices where InvoiceType = 'GST' and TranDate >= @from and TranDate <= @To and Deleted = 0 and NOT ShippingAmt IS NULL and ShippingTaxRate = '0' and NOT ShippingTaxRate = '' and NOT ShippingTaxRate IS NULL"
        Using ConSQLCE = New SqlCeConnection(ConString)
            Using sqlCom = New SqlCeCommand(query, ConSQLCE)
                With sqlCom
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using sda = New SqlCeDataAdapter(sqlCom)
                        dt = New DataTable()
                        sda.Fill(dt)
                    End Using
                End With
            End Using
        End Using

        ' Only shipping amount and shipping cess are summed here; the tax additions are zero.
        For Each row As DataRow In dt.Rows()
            saletotalshipping += (Val(row("ShippingAmt")))
            igstsaleshipping += 0
            sgstsaleshipping += 0
            cgstsaleshipping += 0
            If Not row("ShippingCessRate") Is DBNull.Value Then
                If (Val(row("ShippingCessRate"))) > 0 Then
                    cessamtshipping += (Val(row("ShippingAmt")) * CDec(row("ShippingCessRate"))) / 100
                End If
            End If
        Next

        cessamt += cessamtshipping
        cgstsale += cgstsaleshipping
        sgstsale += sgstsaleshipping
        igstsale += igstsaleshipping
        saletotal += saletotalshipping
        DataTableGSTR31.Rows.Add("(b) Outward Taxable  supplies  (zero rated )", saletotal, igstsale, cgstsale, sgstsale, cessamt)

        'For Other Outward Taxable  supplies (Nil rated, exempted)
        saletotal = 0
        ' Counters are zeroed again before building row (c).
        igstsale = 0
        cgstsale = 0
        sgstsale = 0
        cessamt = 0
        saletotalshipping = 0
        igstsaleshipping = 0
        cgstsaleshipping = 0
        sgstsaleshipping = 0
        cessamtshipping = 0


        ' Nil-rated or exempt lines are those whose CGSTRate is an empty string but not null.
        query = "Select P.Amount, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.IsIGSTInvoice, P.CessRate from SaleInvoiceParticulars P, SaleInvoices S where S.InvoiceType = 'GST' and S.TranDate >= @from and S.TranDate <= @To and P.InvTranId = S.Id and P.Deleted = 0 and P.CGSTRate = '' and Not P.CGSTRate IS NULL"
        Using ConSQLCE = New SqlCeConnection(ConString)
            Using sqlCom = New SqlCeCommand(query, ConSQLCE)
                With sqlCom
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using sda = New SqlCeDataAdapter(sqlCom)
                        dt = New DataTable()
                        sda.Fill(dt)
                    End Using
                End With
            End Using
        End Using

        ' As for (b), only the taxable amount and cess accumulate for these lines.
        For Each row As DataRow In dt.Rows()
            saletotal += CDec(row("Amount"))
            If CBool(row("IsIGSTInvoice")) = True Then
                igstsale += 0
            Else
                cgstsale += 0
                sgstsale += 0
            End If
            If Not row("CessRate") Is DBNull.Value Then
                If (Val(row("CessRate"))) > 0 Then
                    cessamt += (CDec(row("Amount")) * CDec(row("CessRate")) / 100)
                End If
            End If

        Next

        ' Shipping with an empty-string ShippingTaxRate belongs to the nil-rated or exempt row.
        query = "Select ShippingAmt, ShippingTaxRate, ShippingCessRate, IGSTAmt from SaleInvoices where InvoiceType = 'GST' and TranDate >= @from and TranDate <= @To and Deleted = 0 and NOT ShippingAmt IS NULL and ShippingTaxRate = '' and NOT ShippingTaxRate IS NULL"
        Using ConSQLCE = New SqlCeConnection(ConString)
            Using sqlCom = New SqlCeCommand(query, ConSQLCE)
                With sqlCom
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using sda = New SqlCeDataAdapter(sqlCom)
                        dt = New DataTable()
                        sda.Fill(dt)
                    End Using
                End With
            End Using
        End Using

        ' Only shipping amount and shipping cess add up here.
        For Each row As DataRow In dt.Rows()
            saletotalshipping += (Val(row("ShippingAmt")))
            igstsaleshipping += 0
            sgstsaleshipping += 0
            cgstsaleshipping += 0

            If Not row("ShippingCessRate") Is DBNull.Value Then
                If (Val(row("ShippingCessRate"))) > 0 Then
                    cessamtshipping += (Val(row("ShippingAmt")) * CDec(row("ShippingCessRate"))) / 100
                End If
            End If

        Next

        ' Shipping totals are merged into row (c) the same way as for rows (a) and (b).
        cessamt += cessamtshipping
        cgstsale += cgstsaleshipping
        sgstsale += sgstsaleshipping
        igstsale += igstsaleshipping
        saletotal += saletotalshipping
        DataTableGSTR31.Rows.Add("(c) Other Outward Taxable  supplies (Nil rated, exempted)", saletotal, igstsale, cgstsale, sgstsale, cessamt)

        'For (d) Inward supplies (liable to reverse charge)
        DataTableGSTR31.Rows.Add("(d) Inward supplies (liable to reverse charge)", 0, 0, 0, 0, 0)

        'For Non-GST Outward supplies
        DataTableGSTR31.Rows.Add("(e) Non-GST Outward supplies", 0, 0, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Raised on the UI thread after DoWork, so binding here never runs while the worker is still
    ''' adding rows.
    ''' </summary>
    Private Sub Table31Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Table31Worker.RunWorkerCompleted
        If Reset = True Then
            Me.Close()
            Reset = False
            Exit Sub
        End If

        Table31LoadingImage.Visible = False

        ' An empty table shows the no-records image in place of the grid.
        If DataTableGSTR31.Rows.Count <= 0 Then
            Table31NoRecordsImage.Visible = True
            Table31Grid.Visible = False
        Else
            Table31NoRecordsImage.Visible = False
            Table31Grid.Visible = True
        End If
        ' Amount columns 1–5 (column 0 is Head) are formatted with en-IN culture rules.
        Table31Grid.Columns(1).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table31Grid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table31Grid.Columns(3).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table31Grid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table31Grid.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table31Grid.RowTemplate.Height = 50
        ' Binding is done last, after the column styles and row height are set.
        Table31Grid.DataSource = DataTableGSTR31

    End Sub

    ''' <summary>
    ''' Clears the default first-row selection left by binding.
    ''' </summary>
    Private Sub Table31Grid_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles Table31Grid.DataBindingComplete
        Table31Grid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Defines DataTableGSTR4 with Head and four tax columns; the order must match the five values
    ''' in each Rows.Add of Table4Worker_DoWork and Excel columns A–E.
    ''' </summary>
    Private Sub intializegstr31binding()

        DataTableGSTR4.Columns.Add("Head", GetType(String))
        DataTableGSTR4.Columns.Add("IGST", GetType(Decimal))
        DataTableGSTR4.Columns.Add("CGST", GetType(Decimal))
        DataTableGSTR4.Columns.Add("SGST", GetType(Decimal))
        DataTableGSTR4.Columns.Add("CESS", GetType(Decimal))

    End Sub

    ''' <summary>
    ''' Starts the Table 4 worker only when it is idle, behind a loading image.
    ''' </summary>
    Private Sub setempty4table()

        If Table4Worker.IsBusy <> True Then
            Table4LoadingImage.Visible = True
            Table4NoRecordsImage.Visible = False
            Table4Grid.Visible = False
            Table4Worker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Builds the Table 4 rows in a fixed order. Only "All other ITC" and "Net ITC" come from data,
    ''' as column sums of GST purchases in the range; every other amount row is zero. ExportReport
    ''' bolds Excel rows by position in this order.
    ''' </summary>
    Private Sub Table4Worker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Table4Worker.DoWork

        ' Section heading rows pass Nothing for the amounts, so they carry no figures.
        DataTableGSTR4.Rows.Add("(A) ITC Available (Whether in full or part)", Nothing, Nothing, Nothing, Nothing)
        DataTableGSTR4.Rows.Add("(1)" & ChrW(160) & ChrW(160) & "Import of goods", 0, 0, 0, 0)
        DataTableGSTR4.Rows.Add("(2)" & ChrW(160) & ChrW(160) & "Import of services", 0, 0, 0, 0)
        DataTableGSTR4.Rows.Add("(3)" & ChrW(160) & ChrW(160) & "Inward supplies liable to reverse charge", 0, 0, 0, 0)
        DataTableGSTR4.Rows.Add("(4)" & ChrW(160) & ChrW(160) & "Inward supplies from ISD", 0, 0, 0, 0)
        Dim igst, cgst, sgst, cess As Decimal
        ' Nothing assigned to a Decimal is 0, so the sums start at zero.
        igst = Nothing
        cgst = Nothing
        sgst = Nothing
        cess = Nothing
        Dim purchasetable As New DataTable
        Using consql As New SqlCeConnection(ConString)
            Using sdap As New SqlCeCommand("SELECT IGST, CGST, SGST, CessAmt from ProductPurchases WHERE Deleted = 0 and PurchaseType = 'GST' and PurchaseDate >= @From and PurchaseDate <= @To Order By Id ASC", consql)
                With sdap
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using dt As New SqlCeDataAdapter(sdap)
                        purchasetable.Clear()
                        dt.Fill(purchasetable)
                    End Using
                End With
            End Using
        End Using
        ' Null tax columns are skipped per purchase, so a purchase with only IGST adds nothing to
        ' CGST or SGST.
        For Each row As DataRow In purchasetable.Rows()
            If Not row("IGST") Is DBNull.Value Then igst += Val(row("IGST"))
            If Not row("CGST") Is DBNull.Value Then cgst += Val(row("CGST"))
            If Not row("SGST") Is DBNull.Value Then sgst += Val(row("SGST"))
            If Not row("CessAmt") Is DBNull.Value Then cess += Val(row("CessAmt"))
        Next
        ' Clears the rows from the local table once the sums are taken.
        purchasetable.Clear()

        DataTableGSTR4.Rows.Add("(5)" & ChrW(160) & ChrW(160) & "All other ITC", igst, cgst, sgst, cess)
        DataTableGSTR4.Rows.Add("(B) ITC Reversed", Nothing, Nothing, Nothing, Nothing)
        DataTableGSTR4.Rows.Add("(1)" & ChrW(160) & ChrW(160) & "As per Rule 42 & 43 of SGST/CGST rules", 0, 0, 0, 0)
        DataTableGSTR4.Rows.Add("(2)" & ChrW(160) & ChrW(160) & "Others", 0, 0, 0, 0)
        ' Net ITC repeats the (5) sums because every ITC Reversed row is zero, so (A) minus (B)
        ' equals (A).
        DataTableGSTR4.Rows.Add("(C) Net ITC Available (A)-(B)", igst, cgst, sgst, cess)
        DataTableGSTR4.Rows.Add("(D) Ineligible ITC", Nothing, Nothing, Nothing, Nothing)
        DataTableGSTR4.Rows.Add("(1)" & ChrW(160) & ChrW(160) & "As per section 17(5) of CGST//SGST Act", 0, 0, 0, 0)
        DataTableGSTR4.Rows.Add("(2)" & ChrW(160) & ChrW(160) & "Others", 0, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Same completion flow as Table 3.1: a reset closes the form; otherwise the grid is shown or
    ''' hidden by row count and then bound.
    ''' </summary>
    Private Sub Table4Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Table4Worker.RunWorkerCompleted

        If Reset = True Then
            Me.Close()
            Reset = False
            Exit Sub
        End If

        Table4LoadingImage.Visible = False

        If DataTableGSTR4.Rows.Count <= 0 Then
            Table4NoRecordsImage.Visible = True
            Table4Grid.Visible = False
        Else
            Table4NoRecordsImage.Visible = False
            Table4Grid.Visible = True
        End If
        ' Four amount columns, indexes 1–4, are formatted with en-IN culture rules.
        Table4Grid.Columns(1).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table4Grid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table4Grid.Columns(3).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table4Grid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table4Grid.RowTemplate.Height = 50
        Table4Grid.DataSource = DataTableGSTR4


    End Sub

    Private Sub Table4Grid_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles Table4Grid.DataBindingComplete
        Table4Grid.ClearSelection()
    End Sub
    ''' <summary>
    ''' Looks up the bound row through the table's DefaultView at the grid's row index and bolds
    ''' rows whose Head contains "(A)", "(B)", "(C)" or "(D)"; numbered sub-rows such as "(1)" are
    ''' not matched.
    ''' </summary>
    Private Sub Table4Grid_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles Table4Grid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= (DataTableGSTR4.Rows.Count - 1) Then
            'Bold the section heading rows
            Dim row As DataRowView = Me.DataTableGSTR4.DefaultView(e.RowIndex)
            If row("Head").ToString.Contains("(A)") OrElse row("Head").ToString.Contains("(B)") OrElse row("Head").ToString.Contains("(C)") OrElse row("Head").ToString.Contains("(D)") Then
                Table4Grid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Defines DataTableGSTR5; InterstateAmt comes before IntrastateAmt, and each Rows.Add in
    ''' Table5Worker_DoWork and Excel columns B and C follow that order.
    ''' </summary>
    Private Sub settable5()

        DataTableGSTR5.Columns.Add("Head", GetType(String))
        DataTableGSTR5.Columns.Add("InterstateAmt", GetType(Decimal))
        DataTableGSTR5.Columns.Add("IntrastateAmt", GetType(Decimal))

    End Sub

    ''' <summary>
    ''' Starts the Table 5 worker only when it is idle, behind a loading image.
    ''' </summary>
    Private Sub setgstr4databinding()

        If Table5Worker.IsBusy <> True Then
            Table5LoadingImage.Visible = True
            Table5NoRecordsImage.Visible = False
            Table5Grid.Visible = False
            Table5Worker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Totals inward exempt or nil-rated purchases split by place of supply. Two queries feed the
    ''' same two running totals: Bill of Supply purchases, then GST purchases with no CGST and no
    ''' IGST.
    ''' </summary>
    Private Sub Table5Worker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Table5Worker.DoWork

        ' Nothing assigned to a Decimal is 0, so both totals start at zero.
        Dim totalinvestateamt As Decimal = Nothing
        Dim totalingintrastate As Decimal = Nothing
        Dim consumedtable As New DataTable
        Dim queryselect As String = "SELECT SubTotal, ShippingAmt, PlaceofSupply from ProductPurchases WHERE Deleted = 0 and PurchaseType = 'Bill of Supply' and PurchaseDate >= @From and PurchaseDate <= @To Order By Id ASC"
        Using ConSQLI As New SqlCeConnection(ConString)
            Using consqlpi As New SqlCeCommand(queryselect, ConSQLI)
                With consqlpi
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using hsnwiseadapter As New SqlCeDataAdapter(consqlpi)
                        consumedtable.Clear()
                        hsnwiseadapter.Fill(consumedtable)
                    End Using
                End With
            End Using
        End Using

        ' A purchase whose PlaceofSupply text equals Defaults.SmtpHost counts as intra-state;
        ' anything else counts as inter-state. SubTotal 500 with ShippingAmt 50 at a matching
        ' place adds 550 to intra-state; a null ShippingAmt adds only the SubTotal.
        For Each row As DataRow In consumedtable.Rows


            If row("PlaceofSupply").ToString = Defaults.SmtpHost Then
                totalingintrastate += Val(row("SubTotal"))
                If Not row("ShippingAmt") Is DBNull.Value Then
                    totalingintrastate += Val(row("ShippingAmt"))
                End If
            Else
                totalinvestateamt += Val(row("SubTotal"))
                If Not row("ShippingAmt") Is DBNull.Value Then
                    totalinvestateamt += Val(row("ShippingAmt"))
                End If
            End If
        Next

        ' The second query adds GST-type purchases recorded with neither CGST nor IGST to the same
        ' totals.
        queryselect = "SELECT SubTotal, ShippingAmt, PlaceofSupply from ProductPurchases WHERE Deleted = 0 and PurchaseType = 'GST' and PurchaseDate >= @From and PurchaseDate <= @To and CGST IS NULL and IGST IS NULL Order By Id ASC"
        Using ConSQLI As New SqlCeConnection(ConString)
            Using consqlpi As New SqlCeCommand(queryselect, ConSQLI)
                With consqlpi
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                    Using hsnwiseadapter As New SqlCeDataAdapter(consqlpi)
                        ' The shared table is cleared before refilling so the first query's rows
                        ' are not counted twice.
                        consumedtable.Clear()
                        hsnwiseadapter.Fill(consumedtable)
                    End Using
                End With
            End Using
        End Using

        For Each row As DataRow In consumedtable.Rows

            If row("PlaceofSupply").ToString = Defaults.SmtpHost Then
                totalingintrastate += Val(row("SubTotal"))
                If Not row("ShippingAmt") Is DBNull.Value Then
                    totalingintrastate += Val(row("ShippingAmt"))
                End If
            Else
                totalinvestateamt += Val(row("SubTotal"))
                If Not row("ShippingAmt") Is DBNull.Value Then
                    totalinvestateamt += Val(row("ShippingAmt"))
                End If
            End If
        Next

        consumedtable.Clear()

        ' Amounts are passed inter-state first to match the column order.
        DataTableGSTR5.Rows.Add("From a supplier under composition scheme, Exempt  and Nil rated supply", totalinvestateamt, totalingintrastate)
        DataTableGSTR5.Rows.Add("Non GST supply", 0, 0)
        ' The Total row repeats the first row because the Non GST row is fixed at zero.
        DataTableGSTR5.Rows.Add("Total", totalinvestateamt, totalingintrastate)

    End Sub

    ''' <summary>
    ''' Same completion flow as the other tables, for the two-amount Table 5 grid.
    ''' </summary>
    Private Sub Table5Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Table5Worker.RunWorkerCompleted

        If Reset = True Then
            Me.Close()
            Reset = False
            Exit Sub
        End If

        Table5LoadingImage.Visible = False

        If DataTableGSTR5.Rows.Count <= 0 Then
            Table5NoRecordsImage.Visible = True
            Table5Grid.Visible = False
        Else
            Table5NoRecordsImage.Visible = False
            Table5Grid.Visible = True
        End If
        ' Amount columns 1 and 2 are formatted with en-IN culture rules.
        Table5Grid.Columns(1).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table5Grid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        Table5Grid.RowTemplate.Height = 50
        Table5Grid.DataSource = DataTableGSTR5

    End Sub

    Private Sub Table5Grid_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles Table5Grid.DataBindingComplete
        Table5Grid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Bolds any row whose Head contains "Total", looked up through the table's DefaultView at the
    ''' grid row index.
    ''' </summary>
    Private Sub Table5Grid_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles Table5Grid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= (DataTableGSTR5.Rows.Count - 1) Then
            'Bold the total row
            Dim row As DataRowView = Me.DataTableGSTR5.DefaultView(e.RowIndex)
            If row("Head").ToString.Contains("Total") Then
                Table5Grid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing this report also closes GstSearchForm.
    ''' </summary>
    Private Sub frmgstr3b_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        GstSearchForm.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form and marks the key as handled.
    ''' </summary>
    Private Sub gstr3b_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Export runs only when the Shown handler has not disabled it.
    ''' </summary>
    Private Sub ExportLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ExportLink.LinkClicked
        If Not ExportDisabled Then ExportReport("EXPORT")
    End Sub

    ''' <summary>
    ''' Email is also blocked when ExportDisabled is set. It does nothing while SendEmailForm is
    ''' already visible, so an open email form is not rebuilt.
    ''' </summary>
    Private Sub EmailLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EmailLink.LinkClicked
        If Not ExportDisabled Then
            If SendEmailForm.Visible = True Then
                Exit Sub
            End If
            ExportReport("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' act "EXPORT" saves the workbook through a dialog; any other value writes it to a temp folder
    ''' and opens SendEmailForm. Both paths build the same three protected sheets from the current
    ''' DataTables, so they export whatever the workers have added so far.
    ''' </summary>
    Private Sub ExportReport(act As String)

        If act = "EXPORT" Then
            If MessageBox.Show("Are you sure to export GSTR-3B report in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        ElseIf MessageBox.Show("Are you sure to send GSTR-3B report?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Try
            ' The workbook is built in memory and serialised only by GetAsByteArray when it is
            ' written.
            Dim ep As New ExcelPackage

            ' Table 3.1 Sheet
            Dim G31 As ExcelWorksheet
            G31 = ep.Workbook.Worksheets.Add("Table 3.1")
            ' Protection locks the sheet's cells against editing in Excel.
            G31.Protection.IsProtected = True

            G31.Cells.Style.WrapText = True
            ' With the header flag, row 1 gets the DataTable column names and the data starts at
            ' row 2; the names are then overwritten with display captions.
            G31.Cells("A1").LoadFromDataTable(DataTableGSTR31, True)
            G31.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

            G31.Column(1).Width = 45
            G31.Column(2).Width = 25
            ' "0.00" shows two decimals without grouping, unlike the en-IN grid display.
            G31.Column(2).Style.Numberformat.Format = "0.00"
            G31.Column(3).Width = 20
            G31.Column(3).Style.Numberformat.Format = "0.00"
            G31.Column(4).Width = 20
            G31.Column(4).Style.Numberformat.Format = "0.00"
            G31.Column(5).Width = 20
            G31.Column(5).Style.Numberformat.Format = "0.00"
            G31.Column(6).Width = 20
            G31.Column(6).Style.Numberformat.Format = "0.00"

            G31.Cells("A1").Value = "Nature of Supplies"
            G31.Cells("B1").Value = "Total Taxable Value"
            G31.Cells("C1").Value = "Integrated Tax"
            G31.Cells("D1").Value = "Central Tax"
            G31.Cells("E1").Value = "State/UT Tax"
            G31.Cells("F1").Value = "Cess"

            ' Styles only the caption row A1:F1.
            Dim rangeTable3_1Header As ExcelRange
            rangeTable3_1Header = G31.Cells("A1:F1")
            rangeTable3_1Header.Style.Font.Bold = True
            rangeTable3_1Header.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            rangeTable3_1Header.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            rangeTable3_1Header.Style.Fill.PatternType = ExcelFillStyle.Solid
            rangeTable3_1Header.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            'Table 4 Sheet
            Dim G4 As ExcelWorksheet
            G4 = ep.Workbook.Worksheets.Add("Table 4")
            G4.Protection.IsProtected = True

            G4.Cells.Style.WrapText = True
            G4.Cells("A1").LoadFromDataTable(DataTableGSTR4, True)
            G4.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

            G4.Column(1).Width = 45
            G4.Column(2).Width = 25
            G4.Column(2).Style.Numberformat.Format = "0.00"
            G4.Column(3).Width = 20
            G4.Column(3).Style.Numberformat.Format = "0.00"
            G4.Column(4).Width = 20
            G4.Column(4).Style.Numberformat.Format = "0.00"
            G4.Column(5).Width = 20
            G4.Column(5).Style.Numberformat.Format = "0.00"

            G4.Cells("A1").Value = "Details"
            G4.Cells("B1").Value = "Integrated Tax"
            G4.Cells("C1").Value = "Central Tax"
            G4.Cells("D1").Value = "State/UT Tax"
            G4.Cells("E1").Value = "Cess"

            Dim rangeTable4Header As ExcelRange
            rangeTable4Header = G4.Cells("A1:E1")
            rangeTable4Header.Style.Font.Bold = True
            rangeTable4Header.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            rangeTable4Header.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            rangeTable4Header.Style.Fill.PatternType = ExcelFillStyle.Solid
            rangeTable4Header.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            ' Excel row = DataTableGSTR4 row index + 2, so A2 is (A), A8 is (B), A11:E11 is the
            ' Net ITC (C) row with its amounts, and A12 is (D); reordering rows in
            ' Table4Worker_DoWork moves these marks.
            G4.Cells("A2").Style.Font.Bold = True
            G4.Cells("A8").Style.Font.Bold = True
            G4.Cells("A11").Style.Font.Bold = True
            G4.Cells("B11").Style.Font.Bold = True
            G4.Cells("C11").Style.Font.Bold = True
            G4.Cells("D11").Style.Font.Bold = True
            G4.Cells("E11").Style.Font.Bold = True
            G4.Cells("A12").Style.Font.Bold = True

            'Table 5 Sheet
            Dim G5 As ExcelWorksheet
            G5 = ep.Workbook.Worksheets.Add("Table 5")
            G5.Protection.IsProtected = True

            G5.Cells.Style.WrapText = True
            ' Table 5 rows land in Excel rows 2–4, with the Total row at row 4.
            G5.Cells("A1").LoadFromDataTable(DataTableGSTR5, True)
            G5.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

            G5.Column(1).Width = 65
            G5.Column(2).Width = 30
            G5.Column(2).Style.Numberformat.Format = "0.00"
            G5.Column(3).Width = 30
            G5.Column(3).Style.Numberformat.Format = "0.00"

            G5.Cells("A1").Value = "Nature of Supplies"
            G5.Cells("B1").Value = "Inter-state Supplies"
            G5.Cells("C1").Value = "Intra-state Supplies"

            Dim rangeTable5Header As ExcelRange
            rangeTable5Header = G5.Cells("A1:C1")
            rangeTable5Header.Style.Font.Bold = True
            rangeTable5Header.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            rangeTable5Header.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            rangeTable5Header.Style.Fill.PatternType = ExcelFillStyle.Solid
            rangeTable5Header.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            ' Bolds the Total row, which is data index 2, that is Excel row 4.
            G5.Cells("A4").Style.Font.Bold = True
            G5.Cells("B4").Style.Font.Bold = True
            G5.Cells("C4").Style.Font.Bold = True

            ' Export File
            If act = "EXPORT" Then
                Dim sfd As New SaveFileDialog
                ' Dates become dd_MM_yyyy, giving a default name of GSTR3B_<from>_to_<to>.
                Dim startdateformat As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim enddateformat As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
                sfd.FileName = "GSTR3B_" & startdateformat & "_to_" & enddateformat
                sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                sfd.FilterIndex = 1
                If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' File.Create followed by Close creates or truncates the file before
                    ' WriteAllBytes writes the workbook.
                    File.Create(sfd.FileName).Close()
                    File.WriteAllBytes(sfd.FileName, ep.GetAsByteArray)
                    Cursor = Cursors.Default
                    ' Opens the saved file with the program associated with its extension.
                    Process.Start(sfd.FileName)
                End If
                ' Also restores the cursor when the dialog is cancelled; Exit Sub skips the email
                ' steps.
                Cursor = Cursors.Default
                Exit Sub
            End If

            'Create Temp directory
            Dim appFolder As String = String.Empty
            ' The fixed temp folder is deleted with its contents and recreated, so it holds only
            ' this report when it is handed to the email form.
            appFolder = IO.Path.Combine(IO.Path.GetTempPath(), "ZalvoVia")
            If Not Directory.Exists(appFolder) Then
                Directory.CreateDirectory(appFolder)
            Else
                Directory.Delete(appFolder, True)
                Directory.CreateDirectory(appFolder)
            End If

            ' Uses the same date-based name as the export path, with .xlsx appended.
            Dim startdateformat1 As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim enddateformat1 As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
            Dim subjectname As String = "GSTR3B_" & startdateformat1 & "_to_" & enddateformat1

            subjectname = subjectname + ".xlsx"
            File.Create(appFolder + "\" & subjectname).Close()

            File.WriteAllBytes(appFolder & "\" & subjectname, ep.GetAsByteArray)

            Cursor = Cursors.Default
            SendEmailForm.Show()
            ' Passes the temp folder and file name, along with "GSTR Report" for two arguments, to
            ' SendEmailForm.
            SendEmailForm.ShowForRecipient("", "", appFolder, subjectname, "GSTR Report", "GSTR Report", String.Empty)

        Catch ex As Exception
            ' Any failure while building or writing the workbook restores the cursor and shows the
            ' shared generic error message.
            Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub GstrReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' In admin mode without the "report.export" role, copying from every grid is disabled and
        ' both export links are blocked. Each link's tooltip explains why.
        If AccessControl.IsAdminMode AndAlso AccessControl.IsRoleValid("report.export") = False Then
            Table31Grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            Table4Grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            Table5Grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            SaleGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            PurchaseGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            OutwardGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            ExportDisabled = True
            ToolTipHelper.SetToolTip(ExportLink, "This feature is not available in the Lite Edition.")
            ToolTipHelper.SetToolTip(EmailLink, "This feature is not available in the Lite Edition.")
        End If
    End Sub
End Class
