' Builds a GST sales summary for a date range, with one row per invoice and tax rate carrying
' taxable value, IGST, CGST, SGST and cess, and lets the user save it as an Excel workbook or
' attach it to an email. On load the form checks view rights, defines the columns of the shared
' dtsale table and starts a background worker that queries invoice lines and folds them into
' dtsale. When the worker finishes, dtsale is bound to the grid, and the export and email links
' are shown only if it holds rows. The export and email paths both copy dtsale into a "Sales"
' worksheet with fixed headers and formats before writing it to disk. The caller must set
' _fromDate and _toDate before the form loads, because the title, the query and the file names all
' read them.
Imports System.Data.SqlServerCe
Imports OfficeOpenXml

Public Class GstSalesReportForm
    ''' <summary>
    ''' Read once when the form is created; the background query opens its own connection from this
    ''' string.
    ''' </summary>
    Dim strcon As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(strcon)
    Dim blnclosing As Boolean = False
    ''' <summary>
    ''' Inclusive bounds of the report, compared against TranDate in the query and formatted into
    ''' the title and the file names.
    ''' </summary>
    Friend _fromDate As DateTime
    Friend _toDate As DateTime
    Dim ec_module_exist As Boolean = False
    ''' <summary>
    ''' Report table shared by the worker, the grid binding and both export paths; its columns come
    ''' from GSTR1_Columns and its rows only from DoWork.
    ''' </summary>
    Dim dtsale As New DataTable
    ''' <summary>
    ''' Set True only in the Shown handler; while True, the export and email link handlers do
    ''' nothing.
    ''' </summary>
    Dim IsLimitedFeatures As Boolean = False
    Dim tipString As String = String.Empty
    ''' <summary>
    ''' Entry point: rights check, title, then column setup and the background load through
    ''' LoadItems.
    ''' </summary>
    Private Sub frmgstcompatiblesales_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' Without view rights the form closes before any columns or query are set up, so none of
        ' the report steps run.
        If Not UserRights.IsAllowed("gst_sale_compatible_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' Shows the range as dd-MM-yyyy; both dates must already be assigned by the caller.
        Me.Text = "GST Sales - Report - " & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy")
        If My.Forms.DashboardForm.GstCessEnabled = True Then ec_module_exist = True
        Call LoadItems()
    End Sub

    ''' <summary>
    ''' Columns must exist before the worker starts, because DoWork fills rows by position through
    ''' Rows.Add.
    ''' </summary>
    Private Sub LoadItems()
        Call GSTR1_Columns()
        Call GenerateSales()
        DataGridView1.AutoGenerateColumns = False
    End Sub
    ''' <summary>
    ''' Column order here must match the argument order of every Rows.Add call in DoWork, since
    ''' values are matched by position. Running it a second time on the same table would throw,
    ''' because the column names are already taken.
    ''' </summary>
    Private Sub GSTR1_Columns()
        ' Id is used only to match lines of the same invoice while building the table and is
        ' removed once the loop ends.
        dtsale.Columns.Add("Id", GetType(Integer))
        dtsale.Columns.Add("ClientGSTIN", GetType(String))
        dtsale.Columns.Add("ClientName", GetType(String))
        dtsale.Columns.Add("InvoiceNo", GetType(String))
        dtsale.Columns.Add("TranDate", GetType(DateTime))
        dtsale.Columns.Add("ClientState", GetType(String))
        dtsale.Columns.Add("TotalAmount", GetType(Decimal))
        dtsale.Columns.Add("IGSTRate", GetType(Decimal))
        dtsale.Columns.Add("Amount", GetType(Decimal))
        dtsale.Columns.Add("IGST", GetType(Decimal))
        dtsale.Columns.Add("CGST", GetType(Decimal))
        dtsale.Columns.Add("SGST", GetType(Decimal))
        dtsale.Columns.Add("CessAmount", GetType(Decimal))
        ' DoWork always writes "N" here and an empty string for EComGSTIN.
        dtsale.Columns.Add("ReverseCharge", GetType(String))
        dtsale.Columns.Add("InvoiceType", GetType(String))
        dtsale.Columns.Add("EComGSTIN", GetType(String))
        ' "Y" marks the row that already carries the invoice's shipping amount, so shipping is
        ' added to only one row per invoice.
        dtsale.Columns.Add("ShippingAdded", GetType(String))
    End Sub
    ''' <summary>
    ''' Refuses to start while a previous run is busy; otherwise it hides the grid and shows the
    ''' loading image until RunWorkerCompleted switches them back.
    ''' </summary>
    Private Sub GenerateSales()
        If BackgroundWorkerSale.IsBusy = False Then
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            BackgroundWorkerSale.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It reads every non-deleted GST invoice line in the range, then
    ''' merges lines that share an invoice Id and IGST rate into one dtsale row, adding shipping
    ''' either into the matching-rate row or as a separate row.
    ''' </summary>
    Private Sub BackgroundWorkerSale_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerSale.DoWork
        Dim dtdummy As New DataTable
        Using sqlConn As New SqlCeConnection(strcon)
            ' Joins invoices to their particulars on S.Id = P.InvTranId, skips deleted rows on
            ' both sides, and orders by invoice Id and then IGST rate ascending. This keeps the
            ' lines of an invoice adjacent, which the TranId tracking below relies on.
            Using sqlCmd As New SqlCeCommand("SELECT S.Id, S.ClientGSTIN, S.ClientName, S.InvoiceNo, S.TranDate, S.TotalAmount, S.ClientState, P.IGSTRate, P.CGSTRate, P.SGSTRate, P.Amount, P.IsIGSTInvoice, P.CessRate, S.ShippingAmt, S.ShippingTaxRate, S.ShippingCessRate from SaleInvoices S, SaleInvoiceParticulars P WHERE InvoiceType = 'GST' and S.TranDate >= @From and S.TranDate <= @To and S.Deleted = 0 and P.Deleted = 0 and S.Id = P.InvTranId Order By S.Id, S.TranDate, P.IGSTRate ASC", sqlConn)
                With sqlCmd
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                End With
                Using sqlDa As New SqlCeDataAdapter(sqlCmd)
                    dtdummy.Clear()
                    sqlDa.Fill(dtdummy)
                End Using
            End Using
        End Using
        ' Any failure while folding rows is reported here and leaves dtsale empty; a failure in
        ' the query itself surfaces as e.Error in RunWorkerCompleted.
        Try
            Dim SGSTRate As Decimal = 0
            Dim IGSTRate As Decimal = 0
            Dim CGSTRate As Decimal = 0
            Dim TaxableValue As Decimal = 0
            Dim AbledIGST As Decimal = 0
            Dim AbledCGST As Decimal = 0
            Dim AbledSGST As Decimal = 0
            Dim ShippingIGST As Decimal = 0
            Dim ShippingSGST As Decimal = 0
            Dim ShippingCGST As Decimal = 0
            Dim UpdateCessRate As Decimal = 0
            Dim ShippingTaxRate As String = String.Empty
            Dim invNcc As String = String.Empty
            Dim ShippingAmount As Decimal = 0
            Dim InvCount As Integer = 0
            Dim UpdateShippingCessRate As Decimal = 0
            Dim RowCount As Integer = 0
            Dim TranId As String = String.Empty

            ' Each query row is one invoice line. All per-line tax and shipping values are reset
            ' first, so nothing carries over from the previous line.
            For Each row As DataRow In dtdummy.Rows
                UpdateCessRate = 0
                UpdateShippingCessRate = 0
                ShippingTaxRate = String.Empty
                ShippingAmount = 0
                ShippingIGST = 0
                ShippingSGST = 0
                ShippingCGST = 0
                AbledIGST = 0
                AbledCGST = 0
                AbledSGST = 0

                ' Going through ToString makes a null rate an empty string, which Val turns into
                ' 0.
                IGSTRate = Val(row("IGSTRate").ToString)
                SGSTRate = Val(row("SGSTRate").ToString)
                CGSTRate = Val(row("CGSTRate").ToString)

                ' Finds the existing report row for this invoice and rate. For example, the second
                ' 18% line of invoice 7 finds the row the first 18% line created; a line with no
                ' such row gets -1, and a new row is added further down.
                InvCount = dtsale.Rows.IndexOf(dtsale.Select($"Id = {row("Id")} and IGSTRate = {IGSTRate}").FirstOrDefault)

                ' Starts as the line amount; the branch below may add the invoice's shipping
                ' amount to it when the shipping rate equals this line's rate.
                TaxableValue = Val(row("Amount"))

                ' Cess is Amount times CessRate over 100; for example, 1000 at 1% gives 10. A null
                ' rate leaves it at 0.
                If Not row("CessRate") Is DBNull.Value Then
                    UpdateCessRate = Val(row("Amount")) * Val(row("CessRate"))
                    UpdateCessRate = UpdateCessRate / 100
                End If

                ' The shipping rate is read only when a shipping amount exists. Otherwise it stays
                ' empty, and Val turns it into 0 in the comparisons below.
                If Not row("ShippingAmt") Is DBNull.Value Then
                    ShippingAmount = Val(row("ShippingAmt"))
                    If Not row("ShippingTaxRate") Is DBNull.Value Then
                        ShippingTaxRate = row("ShippingTaxRate").ToString
                    End If
                End If

                ' With a null or empty buyer GSTIN, a total of 250000 or more is B2CL and anything
                ' lower is B2CS; for example, 300000 gives B2CL and 100000 gives B2CS. Any
                ' non-empty GSTIN gives B2B.
                If row("ClientGSTIN") Is DBNull.Value Then
                    If Val(row("TotalAmount")) >= 250000 Then
                        invNcc = "B2CL"
                    Else
                        invNcc = "B2CS"
                    End If
                ElseIf row("ClientGSTIN") = "" Then
                    If Val(row("TotalAmount")) >= 250000 Then
                        invNcc = "B2CL"
                    Else
                        invNcc = "B2CS"
                    End If
                Else
                    invNcc = "B2B"
                End If

                ' Tax is computed only for positive amounts, so zero or negative lines add their
                ' amount with no tax. For an IGST invoice, 1000 at 18% gives IGST 180.
                If Val(row("Amount")) > 0 Then
                    If row("IsIGSTInvoice") Then
                        AbledIGST = Val(row("Amount")) * IGSTRate / 100
                        If ShippingAmount > 0 Then
                            ShippingIGST = ShippingAmount * Val(ShippingTaxRate)
                            ShippingIGST = ShippingIGST / 100
                        End If
                    Else
                        ' For a non-IGST invoice, SGST and CGST use their own rates; 1000 at 9%
                        ' and 9% gives 90 for each.
                        AbledSGST = Val(row("Amount")) * SGSTRate / 100
                        AbledCGST = Val(row("Amount")) * CGSTRate / 100
                        If ShippingAmount > 0 Then
                            ' Shipping tax is split evenly. 100 shipping at 18% gives 18, rounded
                            ' to 9.00 for SGST, and CGST takes the same value.
                            ShippingSGST = ShippingAmount * Val(ShippingTaxRate) / 100
                            ShippingSGST = Math.Round(ShippingSGST / 2, 2)
                            ShippingCGST = ShippingSGST
                        End If
                    End If
                End If
                ' A negative InvCount means this is the first line seen for this invoice and rate,
                ' so a new report row is created here; otherwise the line is summed into the
                ' existing row below.
                If InvCount < 0 Then
                    ' When the shipping rate equals this line's rate, the shipping amount is added
                    ' into this row's taxable value and its tax rather than going into a separate
                    ' row.
                    If Val(ShippingTaxRate) = Val(IGSTRate) Then
                        If ShippingAmount > 0 Then
                            TaxableValue = TaxableValue + Val(row("ShippingAmt"))
                            ' Shipping cess is added only if no row of this invoice is already
                            ' marked as carrying shipping.
                            If dtsale.Rows.IndexOf(dtsale.Select($"Id = {row("Id")} and ShippingAdded = '{"Y"}'").FirstOrDefault) < 0 Then
                                If Not row("ShippingCessRate") Is DBNull.Value Then
                                    UpdateShippingCessRate = Val(row("ShippingAmt")) * Val(row("ShippingCessRate"))
                                    UpdateShippingCessRate = UpdateShippingCessRate / 100
                                    ' TranId holds the previous line's invoice Id, so this is true
                                    ' only on the first line of an invoice.
                                    If TranId <> row("Id").ToString Then
                                        UpdateCessRate += UpdateShippingCessRate
                                    End If
                                End If
                            End If
                            ' Rate is shown as the shipping rate, which equals IGSTRate in this
                            ' branch. Tax columns hold line tax plus shipping tax, rounded to two
                            ' decimals, and the row is flagged "Y".
                            dtsale.Rows.Add(row("Id"),
                                            row("ClientGSTIN").ToString,
                                            row("ClientName").ToString,
                                            row("InvoiceNo").ToString,
                                            row("TranDate"),
                                            BillingData.GetStateNo(row("ClientState").ToString) & "-" & row("ClientState").ToString,
                                            row("TotalAmount"),
                                            Val(ShippingTaxRate),
                                            (TaxableValue),
                                            Format(AbledIGST + ShippingIGST, "0.00"),
                                            Format(AbledCGST + ShippingCGST, "0.00"),
                                            Format(AbledSGST + ShippingSGST, "0.00"),
                                            UpdateCessRate,
                                            "N",
                                            invNcc,
                                            "",
                                            "Y")
                        Else
                            ' No shipping on this invoice, so the row holds only this line's
                            ' values and is flagged "N".
                            dtsale.Rows.Add(row("Id"),
                                            row("ClientGSTIN").ToString,
                                            row("ClientName").ToString,
                                            row("InvoiceNo").ToString,
                                            row("TranDate"),
                                            BillingData.GetStateNo(row("ClientState").ToString) & "-" & row("ClientState").ToString,
                                            row("TotalAmount"),
                                            IGSTRate,
                                            TaxableValue,
                                            Format(AbledIGST, "0.00"),
                                            Format(AbledCGST, "0.00"),
                                            Format(AbledSGST, "0.00"),
                                            UpdateCessRate,
                                            "N",
                                            invNcc,
                                            "",
                                            "N")
                        End If
                    Else
                        ' Shipping, if any, is at a different rate, so the line gets its own row
                        ' holding only its own amount and tax.
                        dtsale.Rows.Add(row("Id"),
                                        row("ClientGSTIN").ToString,
                                        row("ClientName").ToString,
                                        row("InvoiceNo").ToString,
                                        row("TranDate"),
                                        BillingData.GetStateNo(row("ClientState").ToString) & "-" & row("ClientState").ToString,
                                        row("TotalAmount"),
                                        IGSTRate,
                                        row("Amount"),
                                        Format(Val(AbledIGST), "0.00"),
                                        Format(Val(AbledCGST), "0.00"),
                                        Format(Val(AbledSGST), "0.00"),
                                        UpdateCessRate,
                                        "N",
                                        invNcc,
                                        "",
                                        "N")
                        ' Adds one separate shipping row per invoice, at the shipping rate, if
                        ' none exists yet. Because lines arrive ordered by rate, a later line at
                        ' the shipping rate finds this row through InvCount and is summed into it.
                        ' For example, a 5% line followed by an 18% line with 18% shipping yields
                        ' a 5% row and one 18% row holding shipping plus the 18% line.
                        If dtsale.Rows.IndexOf(dtsale.Select($"Id = {row("Id")} and ShippingAdded = '{"Y"}'").FirstOrDefault) < 0 And ShippingAmount > 0 Then
                            If Not row("ShippingCessRate") Is DBNull.Value Then
                                UpdateShippingCessRate = ShippingAmount * Val(row("ShippingCessRate"))
                                UpdateShippingCessRate = UpdateShippingCessRate / 100
                            End If
                            ' Taxable value is the raw shipping amount and the tax columns take
                            ' the shipping tax computed above; the row is flagged "Y".
                            dtsale.Rows.Add(row("Id"),
                                            row("ClientGSTIN").ToString,
                                            row("ClientName").ToString,
                                            row("InvoiceNo").ToString,
                                            row("TranDate"),
                                            BillingData.GetStateNo(row("ClientState").ToString) & "-" & row("ClientState").ToString,
                                            row("TotalAmount"),
                                            Val(ShippingTaxRate),
                                            row("ShippingAmt"),
                                            Format(ShippingIGST, "0.00"),
                                            Format(ShippingCGST, "0.00"),
                                            Format(ShippingSGST, "0.00"),
                                            UpdateShippingCessRate,
                                            "N",
                                            invNcc,
                                            "",
                                            "Y")
                        End If
                    End If
                Else
                    ' Adds this line onto the existing row. For example, 18% lines of 1000 and 500
                    ' give Amount 1500 and IGST 180 + 90 = 270. Shipping is never added on this
                    ' path.
                    dtsale.Rows(InvCount)("Amount") = Val(Val(row("Amount"))) + Val(dtsale.Rows(InvCount)("Amount"))
                    dtsale.Rows(InvCount)("IGST") = Val(AbledIGST) + Val(dtsale.Rows(InvCount)("IGST"))
                    dtsale.Rows(InvCount)("SGST") = Val(AbledSGST) + Val(dtsale.Rows(InvCount)("SGST"))
                    dtsale.Rows(InvCount)("CGST") = Val(AbledCGST) + Val(dtsale.Rows(InvCount)("CGST"))
                    dtsale.Rows(InvCount)("CessAmount") = Val(UpdateCessRate) + Val(dtsale.Rows(InvCount)("CessAmount"))
                End If
                ' Remembers the invoice Id so the next line can tell whether it starts a new
                ' invoice.
                If TranId <> row("Id").ToString Then
                    TranId = row("Id").ToString
                End If
                RowCount = RowCount + 1
            Next
            RowCount = 0
            ' Drops Id once matching is done, so the grid and exports start at ClientGSTIN.
            dtsale.Columns.RemoveAt(0)
        Catch ex As Exception
            ' Clearing the rows makes the completed handler show the no-records image instead of a
            ' partial table.
            MessageBox.Show("Oops!! It seems that some error encountered while generating compatible 'GST Sales' report!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            dtsale.Rows.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork. It switches from the loading image to either the bound
    ''' grid or the no-records image.
    ''' </summary>
    Private Sub BackgroundWorkerSale_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerSale.RunWorkerCompleted
        ' When blnclosing is set, the form is closed instead of showing the results.
        If blnclosing Then
            Me.Close()
            blnclosing = False
        Else

            Me.ImageLoading.Visible = False
            If e.Error IsNot Nothing Then
                MessageBox.Show("Oops!! It seems that some error encountered while generating compatible 'GST Sales' report!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Uses the en-IN culture for the display formatting of these grid columns.
            DataGridView1.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(7).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(8).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(9).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(10).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.RowTemplate.Height = 35
            ' The grid's columns are not generated automatically (LoadItems turns that off), so
            ' only the columns defined on the grid are shown.
            DataGridView1.DataSource = dtsale
            DataGridView1.ClearSelection()
            ' Export and email links appear only when there is something to send, mirroring the
            ' row check in the export handler.
            If dtsale.Rows.Count > 0 Then
                Me.ImageNoRecords.Visible = False
                DataGridView1.Visible = True
                _btnexport.Visible = True
                _btnemail.Visible = True

            Else
                Me.ImageNoRecords.Visible = True
                DataGridView1.Visible = False
                _btnexport.Visible = False
                _btnemail.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form; Handled stops the key from being processed further.
    ''' </summary>
    Private Sub frmgstcompatiblesales_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Closing this report also closes the search form.
    ''' </summary>
    Private Sub frmgstcompatiblesales_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        My.Forms.GstSearchForm.Close()
    End Sub

    ''' <summary>
    ''' Saves the report as an .xlsx chosen by the user and opens it. Nothing happens when
    ''' IsLimitedFeatures is set, and answering No to the confirmation jumps to the end.
    ''' </summary>
    Private Sub btnexport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles _btnexport.LinkClicked
        If IsLimitedFeatures = False Then
            If dtsale.Rows.Count > 0 Then
                If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then GoTo DataLoss
                Dim dtsaleexport As New DataTable
                ' Works on a copy that follows the grid's current sort and filter, so reordering
                ' columns never disturbs the bound table.
                dtsaleexport = dtsale.DefaultView.ToTable
                ' Pins columns 1 to 13 to the order of the captions written into B1 to N1 below,
                ' with ClientGSTIN left at 0.
                dtsaleexport.Columns("ClientName").SetOrdinal(1)
                dtsaleexport.Columns("InvoiceNo").SetOrdinal(2)
                dtsaleexport.Columns("TranDate").SetOrdinal(3)
                dtsaleexport.Columns("ClientState").SetOrdinal(4)
                dtsaleexport.Columns("TotalAmount").SetOrdinal(5)
                dtsaleexport.Columns("IGSTRate").SetOrdinal(6)
                dtsaleexport.Columns("Amount").SetOrdinal(7)
                dtsaleexport.Columns("IGST").SetOrdinal(8)
                dtsaleexport.Columns("CGST").SetOrdinal(9)
                dtsaleexport.Columns("SGST").SetOrdinal(10)
                dtsaleexport.Columns("CessAmount").SetOrdinal(11)
                dtsaleexport.Columns("ReverseCharge").SetOrdinal(12)
                dtsaleexport.Columns("InvoiceType").SetOrdinal(13)
                Try
                    Using ObjPkg As New ExcelPackage()
                    With ObjPkg
                        Dim objWorksheet As ExcelWorksheet = .Workbook.Worksheets.Add("Sales")
                        ' Writes the column names as row 1 and the data from row 2; the caption
                        ' cells below then replace those names.
                        objWorksheet.Cells("A1").LoadFromDataTable(dtsaleexport, True)
                        ' Column 4 holds the invoice date; columns 6 to 12 hold the total, rate,
                        ' taxable value, the three taxes and cess, all shown with two decimals.
                        objWorksheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                        objWorksheet.Column(6).Style.Numberformat.Format = "0.00"
                        objWorksheet.Column(12).Style.Numberformat.Format = "0.00"
                        objWorksheet.Column(7).Style.Numberformat.Format = "0.00"
                        objWorksheet.Column(8).Style.Numberformat.Format = "0.00"
                        objWorksheet.Column(9).Style.Numberformat.Format = "0.00"
                        objWorksheet.Column(10).Style.Numberformat.Format = "0.00"
                        objWorksheet.Column(11).Style.Numberformat.Format = "0.00"
                        objWorksheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                        objWorksheet.Column(1).Width = 20
                        objWorksheet.Column(2).Width = 40
                        objWorksheet.Column(3).Width = 15
                        objWorksheet.Column(4).Width = 15
                        objWorksheet.Column(5).Width = 25
                        objWorksheet.Column(6).Width = 20
                        objWorksheet.Column(7).Width = 15
                        objWorksheet.Column(8).Width = 15
                        objWorksheet.Column(9).Width = 15
                        objWorksheet.Column(10).Width = 15
                        objWorksheet.Column(11).Width = 15
                        objWorksheet.Column(12).Width = 15
                        objWorksheet.Column(13).Width = 15
                        objWorksheet.Column(14).Width = 15
                        objWorksheet.Column(15).Width = 15
                        ' Captions for A to O replace the raw column names written by
                        ' LoadFromDataTable.
                        objWorksheet.Cells("A1").Value = "GSTIN/UIN"
                        objWorksheet.Cells("B1").Value = "Buyer's Name"
                        objWorksheet.Cells("C1").Value = "Invoice No."
                        objWorksheet.Cells("D1").Value = "Invoice Date"
                        objWorksheet.Cells("E1").Value = "PoS"
                        objWorksheet.Cells("F1").Value = "Total Invoice Value"
                        objWorksheet.Cells("G1").Value = "Rate"
                        objWorksheet.Cells("H1").Value = "Taxable Value"
                        objWorksheet.Cells("I1").Value = "IGST"
                        objWorksheet.Cells("J1").Value = "CGST"
                        objWorksheet.Cells("K1").Value = "SGST"
                        objWorksheet.Cells("L1").Value = "Cess Amount"
                        objWorksheet.Cells("M1").Value = "Reverse Charge"
                        objWorksheet.Cells("N1").Value = "Invoice Type"
                        objWorksheet.Cells("O1").Value = "E-Commerce GSTIN"
                        Dim HeaderCells As ExcelRange = objWorksheet.Cells("A1:O1")
                        With HeaderCells
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                            .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)
                        End With
                        Dim saveDialog As New SaveFileDialog()
                        ' Both dates become dd_MM_yyyy in the suggested name, so it reads
                        ' GST_Sales_<from>_to_<to>.
                        Dim fmdate As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                        Dim toDate As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
                        saveDialog.FileName = "GST_Sales_" & fmdate & "_to_" & toDate
                        saveDialog.Filter =
                        "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                        saveDialog.FilterIndex = 1

                        If saveDialog.ShowDialog() = DialogResult.OK Then
                            ' Creates or truncates the chosen file before the package bytes are
                            ' written to it.
                            System.IO.File.Create(saveDialog.FileName).Close()
                            System.IO.File.WriteAllBytes(saveDialog.FileName, .GetAsByteArray())
                            Me.Cursor = Cursors.Default
                            ' Opens the saved workbook with whatever program the system associates
                            ' with the file.
                            Process.Start(saveDialog.FileName)
                        End If
                    End With
                    End Using
                    Me.Cursor = Cursors.Default
                    dtsaleexport = Nothing
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    ' Any failure while building or writing the workbook shows a generic error and
                    ' restores the cursor.
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
                Me.Cursor = Cursors.Default
            Else
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
DataLoss:
    End Sub

    ''' <summary>
    ''' Builds the same workbook as the export and hands it to the email form as an attachment. It
    ''' stops early if email is not available or not active, and does nothing while the email form
    ''' is already open.
    ''' </summary>
    Private Sub btnemail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles _btnemail.LinkClicked
        If IsLimitedFeatures = False Then
            If My.Forms.DashboardForm.EmailFeatureAvailable = False Then
                MessageBox.Show("Email Feature Not Available!!" & Environment.NewLine & Environment.NewLine &
                               "You need to contact vendor to purchase this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If My.Forms.DashboardForm.EmailFeatureActive = False Then
                MessageBox.Show("Email Feature Not Active!!" & Environment.NewLine & Environment.NewLine &
                               "You need to activate this feature in Email Management.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' An email form that is already showing blocks a second attachment from being
            ' prepared.
            If My.Forms.SendEmailForm.Visible = True Then GoTo DataLoss
            ' Same copy and column order as the export path, so the attached sheet matches the
            ' saved one.
            Dim dtsaleexport As New DataTable
            dtsaleexport = dtsale.DefaultView.ToTable
            dtsaleexport.Columns("ClientName").SetOrdinal(1)
            dtsaleexport.Columns("InvoiceNo").SetOrdinal(2)
            dtsaleexport.Columns("TranDate").SetOrdinal(3)
            dtsaleexport.Columns("ClientState").SetOrdinal(4)
            dtsaleexport.Columns("TotalAmount").SetOrdinal(5)
            dtsaleexport.Columns("IGSTRate").SetOrdinal(6)
            dtsaleexport.Columns("Amount").SetOrdinal(7)
            dtsaleexport.Columns("IGST").SetOrdinal(8)
            dtsaleexport.Columns("CGST").SetOrdinal(9)
            dtsaleexport.Columns("SGST").SetOrdinal(10)
            dtsaleexport.Columns("CessAmount").SetOrdinal(11)
            dtsaleexport.Columns("ReverseCharge").SetOrdinal(12)
            dtsaleexport.Columns("InvoiceType").SetOrdinal(13)
            Me.Cursor = Cursors.WaitCursor
            Try
                Using ObjPkg As New ExcelPackage()
                With ObjPkg
                    Dim objWorksheet As ExcelWorksheet = .Workbook.Worksheets.Add("Sales")
                    objWorksheet.Cells("A1").LoadFromDataTable(dtsaleexport, True)
                    objWorksheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                    objWorksheet.Column(6).Style.Numberformat.Format = "0.00"
                    objWorksheet.Column(12).Style.Numberformat.Format = "0.00"
                    objWorksheet.Column(7).Style.Numberformat.Format = "0.00"
                    objWorksheet.Column(8).Style.Numberformat.Format = "0.00"
                    objWorksheet.Column(9).Style.Numberformat.Format = "0.00"
                    objWorksheet.Column(10).Style.Numberformat.Format = "0.00"
                    objWorksheet.Column(11).Style.Numberformat.Format = "0.00"
                    objWorksheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                    objWorksheet.Column(1).Width = 20
                    objWorksheet.Column(2).Width = 40
                    objWorksheet.Column(3).Width = 15
                    objWorksheet.Column(4).Width = 15
                    objWorksheet.Column(5).Width = 25
                    objWorksheet.Column(6).Width = 20
                    objWorksheet.Column(7).Width = 15
                    objWorksheet.Column(8).Width = 15
                    objWorksheet.Column(9).Width = 15
                    objWorksheet.Column(10).Width = 15
                    objWorksheet.Column(11).Width = 15
                    objWorksheet.Column(12).Width = 15
                    objWorksheet.Column(13).Width = 15
                    objWorksheet.Column(14).Width = 15
                    objWorksheet.Column(15).Width = 15
                    objWorksheet.Cells("A1").Value = "GSTIN/UIN"
                    objWorksheet.Cells("B1").Value = "Buyer's Name"
                    objWorksheet.Cells("C1").Value = "Invoice No."
                    objWorksheet.Cells("D1").Value = "Invoice Date"
                    objWorksheet.Cells("E1").Value = "PoS"
                    objWorksheet.Cells("F1").Value = "Total Invoice Value"
                    objWorksheet.Cells("G1").Value = "Rate"
                    objWorksheet.Cells("H1").Value = "Taxable Value"
                    objWorksheet.Cells("I1").Value = "IGST"
                    objWorksheet.Cells("J1").Value = "CGST"
                    objWorksheet.Cells("K1").Value = "SGST"
                    objWorksheet.Cells("L1").Value = "Cess Amount"
                    objWorksheet.Cells("M1").Value = "Reverse Charge"
                    objWorksheet.Cells("N1").Value = "Invoice Type"
                    objWorksheet.Cells("O1").Value = "E-Commerce GSTIN"
                    Dim HeaderCells As ExcelRange = objWorksheet.Cells("A1:O1")
                    With HeaderCells
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                        .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)
                    End With
                    Dim fmdate As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim toDate As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
                    ' The attachment name follows the same pattern as the export's suggested name,
                    ' with .xlsx added.
                    Dim fn = "GST_Sales_" & fmdate & "_to_" & toDate & ".xlsx"
                    Dim tempFilePath = String.Empty
                    ' A fixed folder under the user's temp path is deleted and recreated each
                    ' time, so it holds only the current attachment.
                    tempFilePath = IO.Path.Combine(IO.Path.GetTempPath, "ZalvoVia")
                    If Not IO.Directory.Exists(tempFilePath) Then
                        IO.Directory.CreateDirectory(tempFilePath)
                    Else
                        IO.Directory.Delete(tempFilePath, True)
                        IO.Directory.CreateDirectory(tempFilePath)
                    End If
                    ' Creates the empty file first, then writes the workbook bytes into it.
                    IO.File.Create(tempFilePath & "\" & fn).Close()
                    IO.File.WriteAllBytes(tempFilePath & "\" & fn, .GetAsByteArray())
                    ' The email form is owned by this form and receives the folder and the file
                    ' name as separate arguments.
                    My.Forms.SendEmailForm.Show(Me)
                    My.Forms.SendEmailForm.ShowForRecipient("", "", tempFilePath, fn, "GSTR Report", "Sales Records", String.Empty)
                    Me.Cursor = Cursors.Default
                    dtsaleexport = Nothing
                    objWorksheet.Dispose()
                End With
                End Using
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                ' Any failure while building or writing the attachment restores the cursor and
                ' shows a generic retry message.
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
DataLoss:
    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid is limited to single-cell selection
    ''' with clipboard copy disabled, and IsLimitedFeatures turns the export and email links into
    ''' no-ops with a tooltip explaining why.
    ''' </summary>
    Private Sub frmgstcompatiblesales_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode Then
            If Not AccessControl.IsRoleValid("report.export") Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView1.MultiSelect = False
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                IsLimitedFeatures = True
                ToolTip1.SetToolTip(_btnexport, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(_btnemail, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
