' Builds a GST indirect-expense report for the range in _fromDate and _toDate, shows it in a grid,
' and can export it to an Excel workbook or attach it to an email. On load the form checks the
' View right, SetupBinding defines the columns of dtable, and LoadGridview starts ReportWorker.
' DoWork reads expense headers joined to their particulars and folds them into one dtable row per
' expense and tax rate. Shipping is either merged into the row whose rate matches or added as its
' own row. RunWorkerCompleted then binds dtable to ReportGrid. Both link handlers copy the current
' view of dtable into an EPPlus worksheet with the same layout, and the Shown handler can set
' BckWrkRprt, which makes both handlers return at once.
Imports System.ComponentModel
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Data.SqlServerCe

Public Class IndirectExpenseReport

    '******* CLASS WIDE OBJECTS/VARIABLES *******
    Dim connstr As String = BillingData.GetConnectionString()
    Dim cn As SqlCeConnection = New SqlCeConnection(connstr)

    ''' <summary>
    ''' Checked when the worker completes: if True, the form closes instead of showing results, and
    ''' the flag is reset.
    ''' </summary>
    Dim cancelForm As Boolean = False

    ''' <summary>
    ''' Report range, read in Load and by the worker started from Load, so the caller must set it
    ''' before the form loads; it also sets the window title, the inclusive query bounds and the
    ''' export file names.
    ''' </summary>
    Friend _fromDate, _toDate As DateTime
    Dim IsPremiumUser As Boolean = False

    ''' <summary>
    ''' Report rows are filled on the worker thread and bound to ReportGrid only after the worker
    ''' completes.
    ''' </summary>
    Dim dtable As DataTable = New DataTable
    ''' <summary>
    ''' Set by the Shown handler when export is not permitted; while it is True, both link handlers
    ''' return without doing anything.
    ''' </summary>
    Dim BckWrkRprt As Boolean = False
    Dim ToDateString As String = String.Empty

    '******* PAGE LOAD *******
    Private Sub gstindirectexpense_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Without the View right the form closes before any data is loaded, and Exit Sub keeps
        ' LoadData from running.
        If UserRights.IsAllowed("gst_compatible_indirect_expense_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        Me.Text = "GST Indirect Expenses - Report" & " - " & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy")

        If My.Forms.DashboardForm.GstCessEnabled Then
            IsPremiumUser = True
        End If

        '******* INITIALIZE CUSTOM DATA/PROPERTIES *******
        Call LoadData()

    End Sub

    Private Sub LoadData()

        '******* CUSTOM DATA BINDING *******
        SetupBinding()

        '******* LOAD GRIDVIEW COMPONENT *******
        LoadGridview()

        '******** AUTORESIZE COLUMN MODES - NONE *******
        ReportGrid.AutoGenerateColumns = False

    End Sub

    ''' <summary>
    ''' Column order must match the positional values passed to Rows.Add in DoWork, and Id must stay
    ''' first because DoWork removes column 0 after filling. Adding these names to dtable a second
    ''' time would throw, so this runs once per form.
    ''' </summary>
    Private Sub SetupBinding()
        dtable.Columns.Add("Id", GetType(System.Int32))
        dtable.Columns.Add("GSTIN", GetType(System.String))
        dtable.Columns.Add("CompanyName", GetType(System.String))
        dtable.Columns.Add("PBillNo", GetType(System.String))
        dtable.Columns.Add("PurchaseDate", GetType(System.DateTime))
        dtable.Columns.Add("PlaceofSupply", GetType(System.String))
        dtable.Columns.Add("TotalAmount", GetType(System.Decimal))
        dtable.Columns.Add("IGSTRate", GetType(System.Decimal))
        dtable.Columns.Add("Amount", GetType(System.Decimal))
        dtable.Columns.Add("IGST", GetType(System.Decimal))
        dtable.Columns.Add("CGST", GetType(System.Decimal))
        dtable.Columns.Add("SGST", GetType(System.Decimal))
        dtable.Columns.Add("CessAmount", GetType(System.Decimal))
        ' Y marks the row that carries an expense's shipping amount; DoWork looks for it before
        ' placing shipping or shipping cess.
        dtable.Columns.Add("ShippingAdded", GetType(System.String))
    End Sub

    '******* RUN BACKGROUNDWORKER TO LOAD GRID *******
    Private Sub LoadGridview()

        ' IsBusy keeps ReportWorker from starting twice; the loading image stays up and the grid
        ' stays hidden until RunWorkerCompleted.
        If ReportWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ReportGrid.Visible = False
            ReportWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub


    '******* BACKGROUND WORKER TO FILL DATATABLE *******
    ' This worker fetches data and bind to dt in background. It does not directly bind to UI thus saves the program from "Not responding"..etc.
    Private Sub BackgroundWorkerSale_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ReportWorker.DoWork

        ' Raw result holds one row per particular joined to its expense header, ordered by expense
        ' Id and then rate, so all particulars of an expense arrive together.
        Dim dt As New DataTable

        Using con = New SqlCeConnection(connstr)
            ' Only GST-type expenses dated inside the inclusive range are read, and neither the
            ' header nor the particular may be flagged deleted; header values such as TotalAmount
            ' and shipping repeat on every particular row.
            Using com As New SqlCeCommand("SELECT I.Id, I.GSTIN, I.SupplierName, I.PurchaseBillNo, I.TranDate, I.TotalAmount, I.IGSTAmt, I.State, II.IGSTRate, II.CGSTRate, II.SGSTRate, II.Amount, II.CessRate, I.ShippingAmt, I.ShippingTaxRate, I.ShippingCessRate from IndirectExpenses I, IndirectExpParticulars II WHERE I.ExpenseType = 'GST' and I.TranDate >= @From and I.TranDate <= @To and I.Deleted = 0 and II.Deleted = 0 and I.Id = II.IndirectTranId Order By I.Id, I.TranDate, II.IGSTRate ASC", con)

                With com
                    .Parameters.AddWithValue("From", _fromDate)
                    .Parameters.AddWithValue("To", _toDate)
                End With

                Using da As New SqlCeDataAdapter(com)
                    dt.Clear()
                    da.Fill(dt)
                End Using
            End Using
        End Using

        ' A failure while folding shows a message; rows already added to dtable stay in it.
        Try

            Dim CGSTAmt As Decimal = Nothing
            Dim SGSTAmt As Decimal = Nothing
            Dim IGSTAmt As Decimal = Nothing
            Dim CessAmount As Decimal = Nothing
            Dim CessRate As String = String.Empty
            Dim GrandAmount As Decimal = Nothing
            Dim ShippingAmt As Decimal = Nothing
            Dim ShippingTaxRate As String = String.Empty
            Dim ShipCessAmt As Decimal = Nothing
            Dim ShippingIGST As Decimal = Nothing
            Dim ShippingCGST As Decimal = Nothing
            Dim ShippingSGST As Decimal = Nothing

            Dim RowInd As Integer = Nothing
            Dim RowCounter As Integer = Nothing
            Dim RateChange As Decimal = Nothing
            Dim AddedIGSTAmount As Boolean = Nothing

            Dim PreviousId As String = String.Empty

            For Each myRow As DataRow In dt.Rows

                ' Per-particular amounts are reset at the start of each pass so nothing carries
                ' over from the previous particular.
                CGSTAmt = Nothing
                SGSTAmt = Nothing
                IGSTAmt = Nothing
                CessAmount = Nothing
                ShippingAmt = Nothing
                ShippingTaxRate = String.Empty
                ShippingIGST = Nothing
                ShippingCGST = Nothing
                ShippingSGST = Nothing
                ShipCessAmt = Nothing

                ' This particular's IGST rate is compared below with the shipping tax rate to
                ' decide whether shipping joins this row.
                RateChange = Val(myRow("IGSTRate").ToString)

                ' A non-null IGSTAmt on the header selects IGST for every particular of the
                ' expense; a null one selects the CGST/SGST split.
                If myRow("IGSTAmt") IsNot DBNull.Value Then
                    AddedIGSTAmount = True
                Else
                    AddedIGSTAmount = False
                End If


                ' Looks for a dtable row already made for this expense and rate. FirstOrDefault
                ' yields Nothing when none matches, IndexOf then returns -1, and that sends
                ' control to the new-row branch.
                RowInd = Me.dtable.Rows.IndexOf(dtable.Select(String.Format("Id = {0} and IGSTRate = {1}", myRow("Id"), myRow("IGSTRate").ToString)).FirstOrDefault)

                ' Taxable value starts as the particular's amount and may have shipping added
                ' below.
                GrandAmount = Val(myRow("Amount"))

                ' Cess is a percentage of the particular's amount: 1000 at a cess rate of 1 gives
                ' 10.
                If myRow("CessRate") IsNot DBNull.Value Then
                    CessAmount = Val(myRow("Amount")) * Val(myRow("CessRate"))
                    CessAmount = CessAmount / 100
                End If


                ' Shipping values come from the header, so they are the same on every particular
                ' of the expense.
                If myRow("ShippingAmt") IsNot DBNull.Value Then
                    ShippingAmt = Val(myRow("ShippingAmt"))

                    If myRow("ShippingTaxRate") IsNot DBNull.Value Then
                        ShippingTaxRate = myRow("ShippingTaxRate").ToString
                    End If
                End If

                ' Taxes are computed only for a positive amount; otherwise they stay zero, though
                ' the amount is still reported. For example, 1000 at IGSTRate 18 gives IGST 180,
                ' and shipping of 100 at a rate of 18 gives shipping IGST 18.
                If Val(myRow("Amount")) > 0 Then
                    If AddedIGSTAmount = True Then
                        IGSTAmt = Val(myRow("Amount")) * Val(myRow("IGSTRate")) / 100
                        If ShippingAmt > 0 Then
                            ShippingIGST = ShippingAmt * Val(ShippingTaxRate)
                            ShippingIGST = ShippingIGST / 100
                        End If
                    Else
                        ' CGST and SGST use their own rates, so 1000 at 9 and 9 gives 90 each.
                        ' Shipping is taxed at the full shipping rate and then halved and rounded
                        ' to two places for each side: 100 at 18 gives 18, so CGST and SGST are 9
                        ' each.
                        SGSTAmt = Val(myRow("Amount")) * Val(myRow("SGSTRate")) / 100
                        CGSTAmt = Val(myRow("Amount")) * Val(myRow("CGSTRate")) / 100
                        If ShippingAmt > 0 Then
                            ShippingCGST = ShippingAmt * Val(ShippingTaxRate) / 100
                            ShippingCGST = Math.Round(ShippingCGST / 2, 2)
                            ShippingSGST = ShippingCGST
                        End If
                    End If
                End If


                ' No row exists yet for this expense and rate.
                If RowInd < 0 Then

                    ' When the shipping rate equals this particular's rate, shipping is folded
                    ' into this row: its amount adds to the taxable value, its tax adds to the tax
                    ' columns, and the row is marked Y.
                    If Val(ShippingTaxRate) = Val(RateChange) Then

                        If ShippingAmt > 0 Then
                            GrandAmount += Val(myRow("ShippingAmt"))

                            ' Shipping cess joins this row's cess only when the expense has no Y
                            ' row yet and PreviousId shows this is the expense's first particular.
                            If dtable.Rows.IndexOf(dtable.Select(String.Format("Id = {0} and ShippingAdded = '{1}'", myRow("Id"), "Y")).FirstOrDefault) < 0 Then
                                If myRow("ShippingCessRate") IsNot DBNull.Value Then
                                    ShipCessAmt = Val(myRow("ShippingAmt")) * Val(myRow("ShippingCessRate"))
                                    ShipCessAmt = ShipCessAmt / 100
                                    If PreviousId <> myRow("Id").ToString Then
                                        CessAmount += ShipCessAmt
                                    End If
                                End If
                            End If

                            dtable.Rows.Add(myRow("Id"), myRow("GSTIN").ToString, myRow("SupplierName").ToString, myRow("PurchaseBillNo").ToString, myRow("TranDate"), BillingData.GetStateNo(myRow("State").ToString) & "-" & myRow("State").ToString, myRow("TotalAmount"), myRow("IGSTRate").ToString, GrandAmount, Format(IGSTAmt + ShippingIGST, "0.00"), Format(CGSTAmt + ShippingCGST, "0.00"), Format(SGSTAmt + ShippingSGST, "0.00"), CessAmount, "Y")
                        Else
                            ' Rates match but there is no shipping amount, so the row carries only
                            ' the particular's own figures and is marked N.
                            dtable.Rows.Add(myRow("Id"), myRow("GSTIN").ToString, myRow("SupplierName").ToString, myRow("PurchaseBillNo").ToString, myRow("TranDate"), BillingData.GetStateNo(myRow("State").ToString) & "-" & myRow("State").ToString, myRow("TotalAmount"), myRow("IGSTRate").ToString, GrandAmount, Format(IGSTAmt, "0.00"), Format(CGSTAmt, "0.00"), Format(SGSTAmt, "0.00"), CessAmount, "N")
                        End If
                    Else


                        ' Rates differ, so the particular gets its own N row. Shipping, if any,
                        ' gets a separate Y row at the shipping rate, with the shipping amount as
                        ' its taxable value.
                        dtable.Rows.Add(myRow("Id"), myRow("GSTIN").ToString, myRow("SupplierName").ToString, myRow("PurchaseBillNo").ToString, myRow("TranDate"), BillingData.GetStateNo(myRow("State").ToString) & "-" & myRow("State").ToString, myRow("TotalAmount"), myRow("IGSTRate").ToString, GrandAmount, Format(Val(IGSTAmt), "0.00"), Format(Val(CGSTAmt), "0.00"), Format(Val(SGSTAmt), "0.00"), CessAmount, "N")

                        ' Both sides of And are evaluated, but the lookup has no side effects; the
                        ' Y check keeps this branch from adding a second shipping row for the same
                        ' expense.
                        If dtable.Rows.IndexOf(dtable.Select(String.Format("Id = {0} and ShippingAdded = '{1}'", myRow("Id"), "Y")).FirstOrDefault) < 0 And ShippingAmt > 0 Then

                            If myRow("ShippingCessRate") IsNot DBNull.Value Then
                                ShipCessAmt = ShippingAmt * Val(myRow("ShippingCessRate"))
                                ShipCessAmt = ShipCessAmt / 100
                            End If

                            dtable.Rows.Add(myRow("Id"), myRow("GSTIN").ToString, myRow("SupplierName").ToString, myRow("PurchaseBillNo").ToString, myRow("TranDate"), BillingData.GetStateNo(myRow("State").ToString) & "-" & myRow("State").ToString, myRow("TotalAmount"), Val(ShippingTaxRate), Val(myRow("ShippingAmt")), Format(ShippingIGST, "0.00"), Format(ShippingCGST, "0.00"), Format(ShippingSGST, "0.00"), ShipCessAmt, "Y")


                        End If
                    End If
                Else
                    ' A row for this expense and rate exists, so the particular's amount, taxes
                    ' and cess are added into it; shipping is never added here. Val turns the
                    ' stored values back into numbers before summing.
                    dtable.Rows(RowInd)("Amount") = Val(myRow("Amount")) + Val(dtable.Rows(RowInd)("Amount"))
                    dtable.Rows(RowInd)("IGST") = IGSTAmt + Val(dtable.Rows(RowInd)("IGST"))
                    dtable.Rows(RowInd)("SGST") = SGSTAmt + Val(dtable.Rows(RowInd)("SGST"))
                    dtable.Rows(RowInd)("CGST") = CGSTAmt + Val(dtable.Rows(RowInd)("CGST"))
                    dtable.Rows(RowInd)("CessAmount") = CessAmount + Val(dtable.Rows(RowInd)("CessAmount"))

                End If

                ' Rows arrive grouped by Id, so a change of Id marks the first particular of a new
                ' expense.
                If PreviousId <> myRow("Id").ToString Then PreviousId = myRow("Id").ToString

                RowCounter += 1
            Next

            RowCounter = Nothing
            ' Id is dropped after folding, so the grid and the exports begin at GSTIN; the Select
            ' lookups above depend on Id, so this removal has to stay after the loop.
            dtable.Columns.RemoveAt(0)

        Catch ex As Exception
            MessageBox.Show("Oops!! It seems that some error encountered while generating compatible 'GST Purchases' report!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub BackgroundWorkerSale_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles ReportWorker.RunWorkerCompleted

        If cancelForm = True Then
            Me.Close()
            cancelForm = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' Indian-culture formatting is applied by grid column position, so reordering the grid's
        ' columns changes which ones receive it.
        ReportGrid.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(7).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(8).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(9).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(10).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ReportGrid.RowTemplate.Height = 35

        '******* BIND DATA TO UI *******
        ReportGrid.DataSource = dtable
        ' Selection is cleared after binding so no cell starts highlighted.
        ReportGrid.ClearSelection()

        '******* SHOW WHEN AVAILABLE *******
        If dtable.Rows.Count > 0 Then

            NoRecordsImage.Visible = False

            '******* MAKE IT VISIBLE *******
            ReportGrid.Visible = True
            ExportExcelLink.Visible = True
            SendEmailLink.Visible = True
        Else
            NoRecordsImage.Visible = True
            ReportGrid.Visible = False
            ExportExcelLink.Visible = False
            SendEmailLink.Visible = False
        End If

    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the report, and marking the key handled stops it from going further.
        If e.KeyCode = Keys.Escape Then
            Close()
            e.Handled = True
        End If
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Closing this report also closes GstSearchForm.
        My.Forms.GstSearchForm.Close()
    End Sub

    Private Sub LinkLabel_Export_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ExportExcelLink.LinkClicked
        ' Returns silently when the Shown handler has blocked export, and warns when there is
        ' nothing to export.
        If BckWrkRprt = True Then Exit Sub
        If Me.dtable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim dt As New DataTable
        ' The grid is bound to dtable's default view, so ToTable copies rows in the grid's current
        ' sort order.
        dt = Me.dtable.DefaultView.ToTable
        Try
            'Gets file path to save.
            Dim pck = New ExcelPackage()
            Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Indirect Expenses")
            ' LoadFromDataTable writes column names in row 1 and data from row 2; the formats and
            ' widths below go by column position in that layout, where column D is PurchaseDate.
            ws.Cells("A1").LoadFromDataTable(dt, True)
            ws.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
            ws.Column(5).Style.Numberformat.Format = "0.00"
            ws.Column(7).Style.Numberformat.Format = "0.00"
            ws.Column(8).Style.Numberformat.Format = "0.00"
            ws.Column(9).Style.Numberformat.Format = "0.00"
            ws.Column(10).Style.Numberformat.Format = "0.00"
            ws.Column(11).Style.Numberformat.Format = "0.00"
            ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            ws.Column(1).Width = 20
            ws.Column(2).Width = 40
            ws.Column(3).Width = 15
            ws.Column(4).Width = 15
            ws.Column(5).Width = 25
            ws.Column(6).Width = 20
            ws.Column(7).Width = 15
            ws.Column(8).Width = 15
            ws.Column(9).Width = 15
            ws.Column(10).Width = 15
            ws.Column(11).Width = 15
            ws.Column(12).Width = 15


            ' These labels replace the DataTable column names for A to L; the thirteenth column,
            ' ShippingAdded, keeps its own name.
            ws.Cells("A1").Value = "GSTIN/UIN"
            ws.Cells("B1").Value = "Supplier's Name"
            ws.Cells("C1").Value = "Purchase Bill"
            ws.Cells("D1").Value = "Date"
            ws.Cells("E1").Value = "PoS"
            ws.Cells("F1").Value = "Total Invoice Value"
            ws.Cells("G1").Value = "Rate"
            ws.Cells("H1").Value = "Taxable Value"
            ws.Cells("I1").Value = "IGST"
            ws.Cells("J1").Value = "CGST"
            ws.Cells("K1").Value = "SGST"
            ws.Cells("L1").Value = "Cess Amount"

            Dim modelTable As ExcelRange = ws.Cells("A1:L1")
            modelTable.Style.Font.Bold = True
            modelTable.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            modelTable.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            modelTable.Style.Fill.PatternType = ExcelFillStyle.Solid
            modelTable.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim sfd As New SaveFileDialog
            ' Dashes become underscores, so the default name reads
            ' Indirect_Expenses_dd_MM_yyyy_to_dd_MM_yyyy.
            Dim fromdate As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim todate As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
            sfd.FileName = "Indirect_Expenses_" & fromdate & "_to_" & todate
            sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            sfd.FilterIndex = 1
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The file is created empty and closed before the bytes are written, then opened
                ' with the program associated with its extension.
                File.Create(sfd.FileName).Close()
                File.WriteAllBytes(sfd.FileName, pck.GetAsByteArray)
                Me.Cursor = Cursors.Default ' Restore mouse/cursor to default.
                System.Diagnostics.Process.Start(sfd.FileName)
            End If
            Me.Cursor = Cursors.Default ' Restore mouse/cursor to default.
            dt = Nothing
        Catch ex As Exception
            Me.Cursor = Cursors.Default ' Restore mouse/cursor to default.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default ' Restore mouse/cursor to default.
    End Sub

    Private Sub LinkLabel_Email_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SendEmailLink.LinkClicked
        If BckWrkRprt = True Then Exit Sub
        ' Email needs the feature to be both available and active on the dashboard; each missing
        ' condition shows its own message.
        If Not My.Forms.DashboardForm.EmailFeatureAvailable Then
            MessageBox.Show("Email Feature Not Available!!" & Environment.NewLine & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Not My.Forms.DashboardForm.EmailFeatureActive Then
            MessageBox.Show("Email Feature Not Active!!" & Environment.NewLine & Environment.NewLine & "You need to activate this feature in Email Management.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' If SendEmailForm is already open, nothing is rebuilt; otherwise the wait cursor shows
        ' while the workbook is built.
        If My.Forms.SendEmailForm.Visible = True Then
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor
        End If

        Dim dt As New DataTable
        dt = Me.dtable.DefaultView.ToTable
        Try
            ' Uses the same workbook layout as the export handler, so column changes have to be
            ' made in both places.
            Dim pck = New ExcelPackage()
            Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Indirect Expenses")
            ws.Cells("A1").LoadFromDataTable(dt, True)
            ws.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
            ws.Column(5).Style.Numberformat.Format = "0.00"
            ws.Column(7).Style.Numberformat.Format = "0.00"
            ws.Column(8).Style.Numberformat.Format = "0.00"
            ws.Column(9).Style.Numberformat.Format = "0.00"
            ws.Column(10).Style.Numberformat.Format = "0.00"
            ws.Column(11).Style.Numberformat.Format = "0.00"
            ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            ws.Column(1).Width = 20
            ws.Column(2).Width = 40
            ws.Column(3).Width = 15
            ws.Column(4).Width = 15
            ws.Column(5).Width = 25
            ws.Column(6).Width = 20
            ws.Column(7).Width = 15
            ws.Column(8).Width = 15
            ws.Column(9).Width = 15
            ws.Column(10).Width = 15
            ws.Column(11).Width = 15
            ws.Column(12).Width = 15

            ws.Cells("A1").Value = "GSTIN/UIN"
            ws.Cells("B1").Value = "Supplier's Name"
            ws.Cells("C1").Value = "Purchase Bill"
            ws.Cells("D1").Value = "Date"
            ws.Cells("E1").Value = "PoS"
            ws.Cells("F1").Value = "Total Invoice Value"
            ws.Cells("G1").Value = "Rate"
            ws.Cells("H1").Value = "Taxable Value"
            ws.Cells("I1").Value = "IGST"
            ws.Cells("J1").Value = "CGST"
            ws.Cells("K1").Value = "SGST"
            ws.Cells("L1").Value = "Cess Amount"

            Dim modelTable As ExcelRange = ws.Cells("A1:L1")
            modelTable.Style.Font.Bold = True
            modelTable.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            modelTable.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            modelTable.Style.Fill.PatternType = ExcelFillStyle.Solid
            modelTable.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim fromdate As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim todate As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
            Dim FileName As String = "Indirect_Expenses_" & fromdate & "_to_" & todate & ".xlsx"
            Dim folderPath As String = String.Empty

            ' The temp subfolder is deleted with its contents and recreated each time, so it holds
            ' only this workbook when its path is handed to SendEmailForm.
            folderPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(folderPath) Then
                Directory.CreateDirectory(folderPath)
            Else
                Directory.Delete(folderPath, True)
                Directory.CreateDirectory(folderPath)
            End If

            File.Create(folderPath & "\" & FileName).Close()
            File.WriteAllBytes(folderPath & "\" & FileName, pck.GetAsByteArray)
            ' SendEmailForm is shown owned by this form and then given the folder and file name to
            ' attach.
            My.Forms.SendEmailForm.Show(Me)
            My.Forms.SendEmailForm.ShowForRecipient("", "", folderPath, FileName, "GSTR Report", "Indirect Expense Records", String.Empty)
            Me.Cursor = Cursors.Default ' Restore mouse/cursor to default.
            dt = Nothing
            ws.Dispose()
            pck.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default ' Restore mouse/cursor to default.
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default ' Restore mouse/cursor to default.
    End Sub

    Private Sub CustomizeDesign_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        ' In admin mode without the report.export role, the grid allows only single-cell selection
        ' with clipboard copy turned off, and BckWrkRprt makes both links do nothing; the tooltips
        ' tell the user the feature is unavailable.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ReportGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ReportGrid.MultiSelect = False
                ReportGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                BckWrkRprt = True
                Me.ToolTip.SetToolTip(ExportExcelLink, "This feature is not available in the Lite Edition.")
                Me.ToolTip.SetToolTip(SendEmailLink, "This feature is not available in the Lite Edition.")
            End If
        End If

    End Sub

End Class
