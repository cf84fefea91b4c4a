' Builds a GST purchase report for the dates in _fromDate and _toDate. On load, after a
' view-rights check, it defines the columns of ReportDataTable and starts PurchaseWorker. The
' worker reads purchase lines joined to their purchases and suppliers and folds them into one row
' per purchase and tax rate, with tax, cess and shipping figures added. When the worker finishes,
' the table is bound to the grid. The export and email links turn the same table into a
' spreadsheet, saved to a chosen file or to a temp folder for the email form. Both dates are read
' on load, so they must be set before the form is shown.
Imports System.IO

Public Class GstPurchaseReportForm
    ''' <summary>
    ''' Read once when the form is created; the worker opens its own connection from this string
    ''' rather than using conn.
    ''' </summary>
    Dim dbCon As String = BillingData.GetConnectionString()
    Dim conn As New SqlCe.SqlCeConnection(dbCon)
    ''' <summary>
    ''' Read only when the worker completes: if it is True then, the form closes instead of showing
    ''' results, and the flag is reset.
    ''' </summary>
    Dim IsClosing As Boolean = False

    'Variables for setting limitations
    Friend _fromDate, _toDate As Date
    Dim IsBasicReport As Boolean = False
    ''' <summary>
    ''' Shared by the worker (which fills it), the completion handler (which binds it) and the
    ''' export and email handlers (which copy its view). After a successful build its first column,
    ''' Id, is removed, so grid and spreadsheet columns start at GSTIN.
    ''' </summary>
    Dim ReportDataTable As New DataTable

    ''' <summary>
    ''' Set True in the Shown handler for admin mode without the report.export role; while True, the
    ''' export and email link handlers do nothing.
    ''' </summary>
    Dim IsBasicVersion As Boolean = False
    Dim LiteMessage As String = String.Empty

    Private Sub frmgstcompatiblepurchase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)

        'User Access Code'
        If UserRights.IsAllowed("gst_purchase_compatible_report", "View") = False Then
            ' Denied users get the warning and the form closes; Exit Sub stops before the table
            ' columns are defined and before the worker starts.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' The caption shows the date range as day-month-year, e.g. 01-04-2023 to 30-04-2023.
        Me.Text = "GST Purchases - Report - " & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy")

        If DashboardForm.GstCessEnabled Then IsBasicReport = True
        bindColumns()
    End Sub
    Private Sub bindColumns()
        ' Must run only once per form instance, because adding the same column names to
        ' ReportDataTable again throws. The worker is started right after, and the grid is bound
        ' only in the completion handler, so turning off auto-generation here still takes effect
        ' before binding and the grid keeps only its predefined columns.
        bindDataTableHeaders()
        backgroundLoadSales()
        ReportGrid.AutoGenerateColumns = False
    End Sub
    Private Sub bindDataTableHeaders()
        ' Column order matters: the worker adds rows by position in exactly this order. After Id
        ' is removed, the export's letters A to L map GSTIN through CessAmount, and ShippingAdded
        ' lands in column M under its own column name.
        ReportDataTable.Columns.Add("Id", GetType(Integer))
        ReportDataTable.Columns.Add("GSTIN", GetType(String))
        ReportDataTable.Columns.Add("CompanyName", GetType(String))
        ReportDataTable.Columns.Add("PBillNo", GetType(String))
        ReportDataTable.Columns.Add("PurchaseDate", GetType(DateTime))
        ReportDataTable.Columns.Add("PlaceofSupply", GetType(String))
        ReportDataTable.Columns.Add("TotalAmount", GetType(Decimal))
        ReportDataTable.Columns.Add("IGSTRate", GetType(Decimal))
        ReportDataTable.Columns.Add("Amount", GetType(Decimal))
        ReportDataTable.Columns.Add("IGST", GetType(Decimal))
        ReportDataTable.Columns.Add("CGST", GetType(Decimal))
        ReportDataTable.Columns.Add("SGST", GetType(Decimal))
        ReportDataTable.Columns.Add("CessAmount", GetType(Decimal))
        ReportDataTable.Columns.Add("ShippingAdded", GetType(String))
    End Sub

    Private Sub backgroundLoadSales()
        If PurchaseWorker.IsBusy = False Then
            ' The loading image stays up and the grid stays hidden until RunWorkerCompleted swaps
            ' them.
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            ReportGrid.Visible = False
            PurchaseWorker.RunWorkerAsync()
        Else
            ' A second start while the worker is still running is refused rather than queued.
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The query pairs each purchase line with its purchase through
    ''' PurchaseId and left-joins the supplier, so a purchase without a supplier record still
    ''' appears, with an empty GSTIN and name. Only GST purchases in the inclusive date range that
    ''' are not deleted are read. Ordering by purchase Id, then rate, keeps all lines of one
    ''' purchase together.
    ''' </summary>
    Private Sub PurchaseWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles PurchaseWorker.DoWork
        Dim dt As New DataTable
        Using sqlCon As New SqlCe.SqlCeConnection(dbCon)
            Using cmd As New SqlCe.SqlCeCommand("SELECT PP.Id, R.GSTIN, R.CompanyName, PP.PBillNo, PP.PurchaseDate, PP.TotalAmount, PP.PlaceofSupply, P.IGSTRate, P.CGSTRate, P.SGSTRate, P.TotalPrice, P.IsIGSTInvoice, P.CessRate, PP.ShippingAmt, PP.ShippingTaxRate, PP.ShippingCessRate " &
                "from PurchaseParticulars P, ProductPurchases PP LEFT OUTER JOIN SupplierRegister R ON R.Id = PP.SupplierId WHERE PP.PurchaseType = 'GST' " &
                "and PP.PurchaseDate >= @From and PP.PurchaseDate <= @To " &
                "and PP.Deleted = 0 and P.Deleted = 0 and PP.PurchaseId = P.PurchaseId Order By PP.Id, PP.PurchaseDate, P.IGSTRate ASC", sqlCon)

                With cmd
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                End With

                Using da As New SqlCe.SqlCeDataAdapter(cmd)
                    dt.Clear()
                    da.Fill(dt)
                End Using
            End Using
        End Using

        Try
            'FORM THE COMPATIBLE TABLE HERE...
            Dim CalculatedIGST As Decimal = 0
            Dim CalculatedSGST As Decimal = 0
            Dim CalculatedCGST As Decimal = 0
            Dim CalculatedCess As Decimal = 0
            Dim CategoryName As String = String.Empty
            Dim shippingamount As Decimal = 0
            Dim shippingIGST As Decimal = 0
            Dim shippingSGST As Decimal = 0
            Dim shippingCGST As Decimal = 0
            Dim shippingTaxRate As String = String.Empty

            Dim IGSTRateExisted As Integer = 0
            Dim ListCounter As Integer = 0

            Dim ItemTaxRate As Decimal = 0
            Dim TaxableValue As Decimal = 0
            Dim ShippingCessAmt As Decimal = 0

            Dim CurrentId As String = String.Empty

            ' All per-line figures are reset at the top of each pass. Only CurrentId carries from
            ' one line to the next.
            For Each dr As DataRow In dt.Rows
                CalculatedIGST = 0
                CalculatedCGST = 0
                CalculatedSGST = 0
                CalculatedCess = 0
                ShippingCessAmt = 0
                shippingTaxRate = String.Empty
                shippingamount = 0
                shippingIGST = 0
                shippingSGST = 0
                shippingCGST = 0

                ' The line's IGST rate is used as the report row's Rate for both inter-state and
                ' intra-state lines.
                ItemTaxRate = Val(dr("IGSTRate").ToString)
                ' Finds an existing report row for the same purchase and rate. FirstOrDefault
                ' gives Nothing when none matches, and IndexOf then returns -1. For example, lines
                ' of purchase 7 at rates 5, 18 and 18 create a row at 5 and a row at 18, and the
                ' second 18 line merges into the row at 18.
                IGSTRateExisted = ReportDataTable.Rows.IndexOf(ReportDataTable.Select(String.Format("Id = {0} and IGSTRate = {1}", dr("Id"), dr("IGSTRate").ToString)).FirstOrDefault())
                'Find total taxable amount
                TaxableValue = Val(dr("TotalPrice"))

                'Find any Cess Value - Applicable if CHL > 0
                If Not dr("CessRate") Is DBNull.Value Then
                    ' Cess is the line value times the cess rate over 100; for example, 1000 at 12
                    ' gives 120.
                    CalculatedCess = Val(dr("TotalPrice")) * Val(dr("CessRate"))
                    CalculatedCess = CalculatedCess / 100 'Cess value
                End If

                'Find the shipping amount part (If CHL > 0)
                If dr("ShippingAmt") IsNot DBNull.Value Then
                    ' Shipping fields come from the purchase, so every line of the same purchase
                    ' carries the same shipping amount and rate. The steps below make sure it is
                    ' counted only once.
                    shippingamount = Val(dr("ShippingAmt"))
                    If dr("ShippingTaxRate") IsNot DBNull.Value Then shippingTaxRate = dr("ShippingTaxRate").ToString
                End If

                'If value is greater than 0
                If Val(dr("TotalPrice")) > 0 Then
                    'Calculate the CGST + SGST or IGST Value for product
                    If dr("IsIGSTInvoice") Then
                        ' For example, a line of 1000 at 18 gives 180 IGST, and shipping of 200 at
                        ' 18 adds 36 IGST for shipping.
                        CalculatedIGST = Val(dr("TotalPrice")) * Val(dr("IGSTRate")) / 100 '{Total Amount} ~ {IGST Value}
                        'Calculate the shipping charges (If applicable)
                        If shippingamount > 0 Then
                            shippingIGST = shippingamount * Val(shippingTaxRate)
                            shippingIGST = shippingIGST / 100
                        End If
                    Else
                        ' The CGST and SGST of a product line use their own rates and are not
                        ' rounded here.
                        CalculatedSGST = Val(dr("TotalPrice")) * Val(dr("SGSTRate")) / 100 '(Total Amount) ~ {SGST Value}
                        CalculatedCGST = Val(dr("TotalPrice")) * Val(dr("CGSTRate")) / 100 '{Total Amount} ~ (CGST Value)

                        'Calculate the shipping charges (If applicable)
                        If shippingamount > 0 Then
                            ' The shipping tax is split into two halves rounded to 2 decimals. For
                            ' example, 200 at 18 gives 36, so 18 goes to SGST and 18 to CGST.
                            shippingSGST = shippingamount * Val(shippingTaxRate) / 100
                            shippingSGST = Math.Round(shippingSGST / 2, 2)
                            shippingCGST = shippingSGST
                        End If
                    End If
                End If

                'Add the content in the table
                If IGSTRateExisted < 0 Then
                    'Find the shipping amount part (If Shipping applied in one of the items in the invoice)
                    If Val(shippingTaxRate) = Val(ItemTaxRate) Then
                        ' A new row whose rate equals the shipping tax rate absorbs the shipping.
                        ' For example, an item of 1000 at 18 with shipping of 200 at 18 gives
                        ' Amount 1200 and IGST 180 + 36 = 216, and the row is flagged Y.
                        If shippingamount > 0 Then
                            TaxableValue = TaxableValue + Val(dr("ShippingAmt")) 'Add the shipping amount as well to taxable value
                            ' Looks for a row of this purchase already flagged Y, so that the
                            ' shipping cess is added at most once per purchase.
                            Dim IsShippingCharged As Integer = ReportDataTable.Rows.IndexOf(ReportDataTable.Select(String.Format("Id = {0} and ShippingAdded = '{1}'", dr("Id"), "Y")).FirstOrDefault())
                            If IsShippingCharged < 0 Then 'Shipping charge not yet considered for addition in CESS charges
                                If Not dr("ShippingCessRate") Is DBNull.Value Then
                                    ShippingCessAmt = Val(dr("ShippingAmt")) * Val(dr("ShippingCessRate"))
                                    ShippingCessAmt = ShippingCessAmt / 100 'Cess value
                                    ' CurrentId still holds the previous line's purchase Id. The
                                    ' shipping cess is therefore added only when this line is the
                                    ' first of its purchase in the ordered result.
                                    If Not CurrentId = dr("Id").ToString Then
                                        CalculatedCess = CalculatedCess + ShippingCessAmt
                                    End If
                                End If
                            End If
                            ReportDataTable.Rows.Add(dr("Id"), dr("GSTIN").ToString, dr("CompanyName").ToString, dr("PBillNo").ToString, dr("PurchaseDate"), BillingData.GetStateNo(dr("PlaceofSupply").ToString) & "-" & dr("PlaceofSupply").ToString, dr("TotalAmount"), dr("IGSTRate").ToString, TaxableValue,
                                                     Format(CalculatedIGST + shippingIGST, "0.00"), Format(CalculatedCGST + shippingCGST, "0.00"), Format(CalculatedSGST + shippingSGST, "0.00"), CalculatedCess, "Y")
                        Else
                            ' Without a shipping amount, the row holds only the item figures and
                            ' is flagged N.
                            ReportDataTable.Rows.Add(dr("Id"), dr("GSTIN").ToString, dr("CompanyName").ToString, dr("PBillNo").ToString, dr("PurchaseDate"), BillingData.GetStateNo(dr("PlaceofSupply").ToString) & "-" & dr("PlaceofSupply").ToString, dr("TotalAmount"), dr("IGSTRate").ToString, TaxableValue,
                                                     Format(CalculatedIGST, "0.00"), Format(CalculatedCGST, "0.00"), Format(CalculatedSGST, "0.00"), CalculatedCess, "N")
                        End If
                    Else
                        ' When the item rate differs from the shipping rate, the item gets its own
                        ' N row. Shipping may then follow as a separate row.
                        ReportDataTable.Rows.Add(dr("Id"), dr("GSTIN").ToString, dr("CompanyName").ToString, dr("PBillNo").ToString, dr("PurchaseDate"), BillingData.GetStateNo(dr("PlaceofSupply").ToString) & "-" & dr("PlaceofSupply").ToString, dr("TotalAmount"), dr("IGSTRate").ToString, TaxableValue,
                                     Format(Val(CalculatedIGST), "0.00"), Format(Val(CalculatedCGST), "0.00"), Format(Val(CalculatedSGST), "0.00"), CalculatedCess, "N")
                        'Find the shipping amount part (If Shipping applied and Shipping tax rate is also applied)
                        If ReportDataTable.Rows.IndexOf(ReportDataTable.Select(String.Format("Id = {0} and ShippingAdded = '{1}'", dr("Id"), "Y")).FirstOrDefault()) < 0 And shippingamount > 0 Then
                            'Find any Cess Value - Applicable if CHL > 0
                            If Not dr("ShippingCessRate") Is DBNull.Value Then
                                ' Unlike the branch above, this cess is kept apart and goes on the
                                ' shipping row rather than the item row.
                                ShippingCessAmt = shippingamount * Val(dr("ShippingCessRate"))
                                ShippingCessAmt = ShippingCessAmt / 100 'Cess value
                            End If
                            ' The shipping row uses the shipping rate as its Rate and the shipping
                            ' amount as its taxable value, and it is flagged Y so later lines do
                            ' not add shipping again. Because its rate column holds the shipping
                            ' rate, a later line of the same purchase at that rate finds this row
                            ' in the lookup above and merges into it.
                            ReportDataTable.Rows.Add(dr("Id"), dr("GSTIN").ToString, dr("CompanyName").ToString, dr("PBillNo").ToString, dr("PurchaseDate"), BillingData.GetStateNo(dr("PlaceofSupply").ToString) & "-" & dr("PlaceofSupply").ToString,
                                                     dr("TotalAmount"), Val(shippingTaxRate), Val(dr("ShippingAmt")), Format(shippingIGST, "0.00"), Format(shippingCGST, "0.00"), Format(shippingSGST, "0.00"), ShippingCessAmt, "Y")
                        End If
                    End If
                Else
                    ' The merge adds the line's value, product taxes and cess to the existing row.
                    ' Shipping figures computed above are not added here, since shipping is placed
                    ' on a row only when that row is created. Val reads the stored Decimal back as
                    ' a Double before adding.
                    ReportDataTable.Rows(IGSTRateExisted)("Amount") = Val(dr("TotalPrice")) + Val(ReportDataTable.Rows(IGSTRateExisted)("Amount"))
                    ReportDataTable.Rows(IGSTRateExisted)("IGST") = CalculatedIGST + Val(ReportDataTable.Rows(IGSTRateExisted)("IGST")) 'CalculatedIGST
                    ReportDataTable.Rows(IGSTRateExisted)("SGST") = CalculatedSGST + Val(ReportDataTable.Rows(IGSTRateExisted)("SGST")) 'CalculatedSGST
                    ReportDataTable.Rows(IGSTRateExisted)("CGST") = CalculatedCGST + Val(ReportDataTable.Rows(IGSTRateExisted)("CGST")) 'CalculatedCGST
                    ReportDataTable.Rows(IGSTRateExisted)("CessAmount") = CalculatedCess + Val(ReportDataTable.Rows(IGSTRateExisted)("CessAmount")) 'CessAmount

                End If

                ' Updated after the row is handled, so the comparison above always sees the
                ' previous line's Id.
                If Not CurrentId = dr("Id").ToString Then
                    CurrentId = dr("Id").ToString
                End If
                ListCounter = ListCounter + 1
            Next
            ListCounter = 0

            'Remove the extra column from the table
            ReportDataTable.Columns.RemoveAt(0)

        Catch ex As Exception
            ' If an error stops the build, rows added so far remain and are still bound on
            ' completion. The Id column is then not removed, because the removal sits after the
            ' loop inside the Try.
            MessageBox.Show("Oops!! It seems that some error encountered while generating compatible 'GST Purchases' report!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub PurchaseWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles PurchaseWorker.RunWorkerCompleted
        ' Leaves the grid unbound and the loading image as they are, since the form is going away.
        If IsClosing = True Then
            Me.Close()
            IsClosing = False
            Exit Sub
        End If

        ImageLoading.Visible = False
        ' Grid columns are addressed by position here. These columns format their values with the
        ' en-IN culture.
        ReportGrid.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(7).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(8).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(9).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(10).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.RowTemplate.Height = 35
        ' Binding the DataTable makes the grid show its DefaultView, so sorting in the grid also
        ' sorts the view that export and email copy later.
        ReportGrid.DataSource = ReportDataTable
        ReportGrid.ClearSelection()

        ' An empty result hides the grid and both links and shows the no-records image instead.
        If ReportDataTable.Rows.Count <= 0 Then
            ImageNoRecords.Visible = True
            ReportGrid.Visible = False
            ExportLink.Visible = False
            EmailLink.Visible = False
        Else
            ImageNoRecords.Visible = False
            ReportGrid.Visible = True
            ExportLink.Visible = True
            EmailLink.Visible = True
        End If
    End Sub
    Private Sub frmgstcompatiblepurchase_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form and is marked handled so it goes no further.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub frmgstcompatiblepurchase_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing this report also closes the search form's default instance.
        GstSearchForm.Close()
    End Sub

    Private Sub btnexport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ExportLink.LinkClicked
        ' In the restricted mode the link does nothing, not even a message; the tooltip set in
        ' Shown is the only hint.
        If Not IsBasicVersion Then
            If ReportDataTable.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The default button is No, so pressing Enter cancels the export.
            If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Dim dt As New DataTable
            ' Copies the view rather than the table, so the sheet follows the grid's current sort
            ' order.
            dt = ReportDataTable.DefaultView.ToTable()

            Try
                Dim pck As New OfficeOpenXml.ExcelPackage
                Dim sheet1 = pck.Workbook.Worksheets.Add("Purchases")
                sheet1.Cells("A1").LoadFromDataTable(dt, True)

                ' Sheet columns count from 1 without Id: 4 is the purchase date, 6 to 12 are the
                ' total, rate, taxable value, taxes and cess.
                sheet1.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                sheet1.Column(6).Style.Numberformat.Format = "0.00"
                sheet1.Column(12).Style.Numberformat.Format = "0.00"
                sheet1.Column(7).Style.Numberformat.Format = "0.00"
                sheet1.Column(8).Style.Numberformat.Format = "0.00"
                sheet1.Column(9).Style.Numberformat.Format = "0.00"
                sheet1.Column(10).Style.Numberformat.Format = "0.00"
                sheet1.Column(11).Style.Numberformat.Format = "0.00"


                sheet1.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))

                ' set some core property values
                sheet1.Column(1).Width = 20
                sheet1.Column(2).Width = 40
                sheet1.Column(3).Width = 15
                sheet1.Column(4).Width = 15
                sheet1.Column(5).Width = 25
                sheet1.Column(6).Width = 20
                sheet1.Column(7).Width = 15
                sheet1.Column(8).Width = 15
                sheet1.Column(9).Width = 15
                sheet1.Column(10).Width = 15
                sheet1.Column(11).Width = 15
                sheet1.Column(12).Width = 15

                ' These replace the column-name headers written by LoadFromDataTable in A1 to L1;
                ' M1 keeps its column name.
                sheet1.Cells("A1").Value = "GSTIN/UIN"
                sheet1.Cells("B1").Value = "Supplier's Name"
                sheet1.Cells("C1").Value = "Purchase Bill"
                sheet1.Cells("D1").Value = "Date"
                sheet1.Cells("E1").Value = "PoS"
                sheet1.Cells("F1").Value = "Total Invoice Value"
                sheet1.Cells("G1").Value = "Rate"
                sheet1.Cells("H1").Value = "Taxable Value"
                sheet1.Cells("I1").Value = "IGST"
                sheet1.Cells("J1").Value = "CGST"
                sheet1.Cells("K1").Value = "SGST"
                sheet1.Cells("L1").Value = "Cess Amount"

                With sheet1.Cells("A1:L1")
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Drawing.Color.WhiteSmoke)
                End With

                Dim saveFD As New SaveFileDialog()
                Dim rdatefrom As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim rdateto As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
                saveFD.FileName = "GST_Purchases_" & rdatefrom & "_to_" & rdateto
                saveFD.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFD.FilterIndex = 1
                If saveFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Create then Close makes an empty file, or truncates an existing one, before
                    ' the package bytes are written. Process.Start then opens the saved file with
                    ' its associated program.
                    IO.File.Create(saveFD.FileName).Close()
                    IO.File.WriteAllBytes(saveFD.FileName, pck.GetAsByteArray)
                    Me.Cursor = Cursors.Default
                    Process.Start(saveFD.FileName)
                End If
                ' The cursor is reset on every path, including a cancelled dialog and a caught
                ' error.
                Me.Cursor = Cursors.Default
                dt = Nothing
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub btnemail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EmailLink.LinkClicked
        ' The same restricted-mode gate as export applies, followed by checks that the email
        ' feature is both available and active.
        If Not IsBasicVersion Then
            If DashboardForm.EmailFeatureAvailable = False Then
                MessageBox.Show("Email Feature Not Available!!" & Environment.NewLine & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If DashboardForm.EmailFeatureActive = False Then
                MessageBox.Show("Email Feature Not Active!!" & Environment.NewLine & Environment.NewLine & "You need to activate this feature in Email Management.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Only one email form can be open at a time; while it is visible, the click does
            ' nothing.
            If SendEmailForm.Visible = False Then
                Me.Cursor = Cursors.WaitCursor
                Dim dt As New DataTable
                ' The same copy of the sorted view and the same sheet layout as the export are
                ' used, but the export's empty-table check and confirmation are not.
                dt = ReportDataTable.DefaultView.ToTable()
                Try
                    Dim pck As New OfficeOpenXml.ExcelPackage
                    Dim sheet1 = pck.Workbook.Worksheets.Add("Purchases")
                    sheet1.Cells("A1").LoadFromDataTable(dt, True)

                    sheet1.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                    sheet1.Column(6).Style.Numberformat.Format = "0.00"
                    sheet1.Column(12).Style.Numberformat.Format = "0.00"
                    sheet1.Column(7).Style.Numberformat.Format = "0.00"
                    sheet1.Column(8).Style.Numberformat.Format = "0.00"
                    sheet1.Column(9).Style.Numberformat.Format = "0.00"
                    sheet1.Column(10).Style.Numberformat.Format = "0.00"
                    sheet1.Column(11).Style.Numberformat.Format = "0.00"

                    sheet1.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))

                    ' set some core property values
                    sheet1.Column(1).Width = 20
                    sheet1.Column(2).Width = 40
                    sheet1.Column(3).Width = 15
                    sheet1.Column(4).Width = 15
                    sheet1.Column(5).Width = 25
                    sheet1.Column(6).Width = 20
                    sheet1.Column(7).Width = 15
                    sheet1.Column(8).Width = 15
                    sheet1.Column(9).Width = 15
                    sheet1.Column(10).Width = 15
                    sheet1.Column(11).Width = 15
                    sheet1.Column(12).Width = 15

                    sheet1.Cells("A1").Value = "GSTIN/UIN"
                    sheet1.Cells("B1").Value = "Supplier's Name"
                    sheet1.Cells("C1").Value = "Purchase Bill"
                    sheet1.Cells("D1").Value = "Date"
                    sheet1.Cells("E1").Value = "PoS"
                    sheet1.Cells("F1").Value = "Total Invoice Value"
                    sheet1.Cells("G1").Value = "Rate"
                    sheet1.Cells("H1").Value = "Taxable Value"
                    sheet1.Cells("I1").Value = "IGST"
                    sheet1.Cells("J1").Value = "CGST"
                    sheet1.Cells("K1").Value = "SGST"
                    sheet1.Cells("L1").Value = "Cess Amount"

                    With sheet1.Cells("A1:L1")
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                        .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(Drawing.Color.WhiteSmoke)
                    End With

                    Dim rdatefrom As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim rdateto As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim savefilename As String = "GST_Purchases_" & rdatefrom & "_to_" & rdateto & ".xlsx"
                    Dim tempPath As String = String.Empty
                    ' The temp subfolder is wiped and recreated on every send, so it holds only
                    ' this report when its path is given to the email form.
                    tempPath = Path.Combine(Path.GetTempPath(), "ZalvoVia")

                    If Not Directory.Exists(tempPath) Then
                        Directory.CreateDirectory(tempPath)
                    Else
                        Directory.Delete(tempPath, True)
                        Directory.CreateDirectory(tempPath)
                    End If

                    ' The file is written under the folder with a fixed .xlsx name built from the
                    ' date range, e.g. GST_Purchases_01_04_2023_to_30_04_2023.xlsx.
                    IO.File.Create(tempPath & "\" & savefilename).Close()
                    IO.File.WriteAllBytes(tempPath & "\" & savefilename, pck.GetAsByteArray)

                    SendEmailForm.Show(Me)
                    ' The folder and file name are passed separately, and the recipient fields are
                    ' left empty for the user to fill in.
                    SendEmailForm.ShowForRecipient("", "", tempPath, savefilename, "GSTR Report", "Purchase Records", String.Empty)
                    Me.Cursor = Cursors.Default
                    dt = Nothing
                    ' The package is disposed only after its bytes are on disk, because the email
                    ' form reads the file rather than the package.
                    sheet1.Dispose()
                    pck.Dispose()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub frmgstcompatiblepurchase_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs after Load, so the report is already loading. Admins without the export role get
        ' single-cell selection and no clipboard copy, and export and email are switched off
        ' through IsBasicVersion.
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ReportGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ReportGrid.MultiSelect = False
            ReportGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            IsBasicVersion = True
            ToolTip.SetToolTip(ExportLink, "This feature is not available in the Lite Edition.")
            ToolTip.SetToolTip(EmailLink, "This feature is not available in the Lite Edition.")
        End If
    End Sub
End Class
