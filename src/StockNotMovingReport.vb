' Builds a report of stock items that had no sales in the last 90 days but still hold a positive
' balance, and lets the user export it to Excel, PDF, print or email. The Load handler starts a
' background worker that runs three queries and fills two tables: dtTable binds to the grid, and
' dtTable2 holds the same rows in an eight-column string layout for the Excel sheet and the
' report. The worker's completion handler switches between the loading image, the no-records image
' and the grid. CheckClosing holds back a close request until the worker finishes. The Shown
' handler sets DisableExport, which each output button checks before it does anything.
Imports System.Data.SqlServerCe

Public Class StockNotMovingReport

    ''' <summary>
    ''' Read once for each form instance; each query in the worker opens its own connection from
    ''' this string rather than using SqlConnection1.
    ''' </summary>
    Private ConStr As String = BillingData.GetConnectionString()
    Dim SqlConnection1 As New SqlCeConnection(ConStr)
    ''' <summary>
    ''' Grid source, built inside the worker with Id, ProductName and Balance, then replaced by a
    ''' sorted copy without Id.
    ''' </summary>
    Dim dtTable As New DataTable
    ''' <summary>
    ''' Set when the user tries to close while the worker runs, so the completion handler closes the
    ''' form afterward.
    ''' </summary>
    Dim CheckClosing As Boolean = False
    ''' <summary>
    ''' Start of the sales window, 90 days before load time; the end is the moment the sales query
    ''' runs.
    ''' </summary>
    Dim DateFrom As Date
    ''' <summary>
    ''' Output table for Excel and the report: Col1 serial number, Col2 item name, Col3 balance,
    ''' Col4 to Col8 always empty strings.
    ''' </summary>
    Dim dtTable2 As New DataTable
    ''' <summary>
    ''' Product id to product name for each non-deleted, non-internal product of type Product.
    ''' </summary>
    Dim ItemNames As New Dictionary(Of String, String)
    ''' <summary>
    ''' Ids of products sold in the window; only the keys are used, and the value repeats the key.
    ''' </summary>
    Dim ProductIds As New Dictionary(Of String, String)
    ''' <summary>
    ''' When True, the Excel, PDF, print and email handlers return without acting.
    ''' </summary>
    Dim DisableExport As Boolean = False
    Private dtReportTable As New DataTable
    Dim FPath As String = String.Empty
    ''' <summary>
    ''' One ItemRegister row: DebitQuantity holds DrQty and CreditQuantity holds CrQty, with null
    ''' columns read as 0.
    ''' </summary>
    Public Class ItemMovement
        Friend Property ItemId As String
        Friend Property DebitQuantity As Decimal
        Friend Property CreditQuantity As Decimal
    End Class
    Private Sub frmproductreport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form closes when IsAdminMode is True or when the user lacks the View right on
        ' item_not_moving_report; both paths return before the table is built, so no background
        ' work starts.
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        Dim UserRightsCheck As Boolean
        UserRightsCheck = UserRights.IsAllowed("item_not_moving_report", "View")

        If UserRightsCheck = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Return
        End If

        ' Products with any sale line dated inside this 90-day window are left out of the report.
        DateFrom = AppUtilities.AddDaysTo(Now, -90)

        ' CreateTable must run first, because the worker fills dtTable2 and needs its eight
        ' columns to exist.
        CreateTable()
        StartLoading()
    End Sub
    Private Sub CreateTable()
        dtTable2.Columns.Add("Col1", GetType(String))
        dtTable2.Columns.Add("Col2", GetType(String))
        dtTable2.Columns.Add("Col3", GetType(String))
        dtTable2.Columns.Add("Col4", GetType(String))
        dtTable2.Columns.Add("Col5", GetType(String))
        dtTable2.Columns.Add("Col6", GetType(String))
        dtTable2.Columns.Add("Col7", GetType(String))
        dtTable2.Columns.Add("Col8", GetType(String))
    End Sub
    Sub StartLoading()
        ' Prevents the worker from starting twice; a second call while it is busy only shows a
        ' warning.
        If BackgroundLoadGrid.IsBusy <> True Then
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread: collects sold product ids, loads all product names, reads every
    ''' ItemRegister movement, then keeps each unsold product whose summed balance is above zero.
    ''' Any exception reaches the completion handler through e.Error.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Dim Query As String
        ' The filters on S (date range and Deleted) drop lines without a matching invoice, so only
        ' lines on non-deleted invoices dated from DateFrom to now count as sales.
        Query = "Select PM.Id from ProductMaster PM, SaleInvoiceParticulars P LEFT OUTER JOIN SaleInvoices S ON S.Id = P.InvTranId where P.ItemId = PM.Id and PM.Type = @Type and P.Deleted = 0 and PM.Deleted = 0 and S.TranDate >= @From and S.TranDate <= @To and S.Deleted = 0 and PM.InternalProduct = 0"

        Using Con As New SqlCeConnection(ConStr)
            Con.Open()
            Using sqlCmd As New SqlCeCommand(Query, Con)
                With sqlCmd
                    .Parameters.AddWithValue("Type", "Product")
                    .Parameters.AddWithValue("From", DateFrom)
                    .Parameters.AddWithValue("To", Now)
                End With
                Using Sdr As SqlCeDataReader = sqlCmd.ExecuteReader
                    Do While Sdr.Read
                        ' A product sold on several lines comes back many times; ContainsKey keeps
                        ' a single entry.
                        If Not ProductIds.ContainsKey(Sdr.Item("Id").ToString) Then
                            ProductIds.Add(Sdr.Item("Id").ToString, Sdr.Item("Id").ToString)
                        End If
                    Loop
                End Using
            End Using
        End Using

        Query = "Select Id, ProductName from ProductMaster where Type = @Type and Deleted = 0 and InternalProduct = 0"
        Using Con As New SqlCeConnection(ConStr)
            Con.Open()
            Using sqlCmd As New SqlCeCommand(Query, Con)
                With sqlCmd
                    .Parameters.AddWithValue("Type", "Product")
                End With
                Using Sdr As SqlCeDataReader = sqlCmd.ExecuteReader
                    Do While Sdr.Read
                        If Not ItemNames.ContainsKey(Sdr.Item("Id").ToString) Then
                            ItemNames.Add(Sdr.Item("Id").ToString, Sdr.Item("ProductName").ToString)
                        End If
                    Loop
                End Using
            End Using
        End Using

        Dim ItemBalanceList As New List(Of ItemMovement)

        Dim ActCrQty As Decimal = 0
        Dim ActDrQty As Decimal = 0

        ' Every non-deleted register row is loaded into memory; the descending order has no effect
        ' on the sums below.
        Query = "Select ItemId, DrQty, CrQty from ItemRegister WHERE Deleted = 0 ORDER BY Id DESC"
        Using Con As New SqlCeConnection(ConStr)
            Con.Open()
            Using sqlCmd As New SqlCeCommand(Query, Con)

                Using Sdr As SqlCeDataReader = sqlCmd.ExecuteReader
                    Do While Sdr.Read
                        If Sdr.Item("DrQty") IsNot DBNull.Value Then
                            ActDrQty = Val(Sdr.Item("DrQty"))
                        Else
                            ActDrQty = 0
                        End If

                        If Sdr.Item("CrQty") IsNot DBNull.Value Then
                            ActCrQty = Val(Sdr.Item("CrQty"))
                        Else
                            ActCrQty = 0
                        End If

                        Dim obj As New ItemMovement With
                        {
                            .ItemId = Sdr.Item("ItemId").ToString(),
                            .DebitQuantity = ActDrQty,
                            .CreditQuantity = ActCrQty
                        }
                        ItemBalanceList.Add(obj)
                    Loop
                End Using
            End Using
        End Using

        dtTable.Columns.Add("Id", GetType(Integer))
        dtTable.Columns.Add("ProductName", GetType(String))
        dtTable.Columns.Add("Balance", GetType(Decimal))

        Dim CreditS As Decimal = 0
        Dim DebitS As Decimal = 0
        Dim Balance As Decimal = 0

        ' For each product not sold in the window, every movement is scanned and matched on
        ' ItemId, so the cost grows with products times register rows.
        For Each itemd In ItemNames
            If Not ProductIds.ContainsKey(itemd.Key) Then
                CreditS = 0
                DebitS = 0
                For Each b In ItemBalanceList
                    If b.ItemId = itemd.Key = True Then
                        ' CreditS collects DrQty and DebitS collects CrQty.
                        CreditS += b.DebitQuantity
                        DebitS += b.CreditQuantity
                    End If
                Next

                ' The balance is total CrQty minus total DrQty. Example: movements (Cr 10, Dr 3)
                ' and (Cr 5, Dr 0) give 15 - 3 = 12, so the item stays. Equal totals give 0, and
                ' that row is removed below.
                Balance = DebitS - CreditS

                dtTable.Rows.Add(itemd.Key, itemd.Value, AppUtilities.FormatAmount(Balance))
            End If
        Next

        ' The filter Balance <= 0 removes items with nothing in stock or a negative figure,
        ' leaving only idle stock on hand.
        AppUtilities.DeleteFilteredRows(dtTable, "Balance <= 0")
        ' Id is dropped so the grid shows only name and balance. ToTable then fixes the descending
        ' balance order, so the largest holdings come first.
        dtTable.Columns.Remove("Id")
        dtTable.DefaultView.Sort = "Balance DESC"
        dtTable = dtTable.DefaultView.ToTable

        Dim F1 As String = String.Empty
        Dim F2 As String = String.Empty
        Dim F3 As String = String.Empty


        ' dtTable2 is rebuilt from the sorted dtTable and its rows are numbered from 1 in that
        ' order, so serial numbers in the exports match the grid order.
        dtTable2.Clear()

        Dim count As Integer = 1

        For Each dr In dtTable.Rows
            F1 = CStr(count)
            F2 = dr("ProductName").ToString
            F3 = dr("Balance").ToString
            dtTable2.Rows.Add(F1, F2, F3, "", "", "", "", "")
            count += 1
        Next
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. A close request made during loading is handled first, before any
    ''' results are shown.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        If CheckClosing = True Then
            Me.Close()
            CheckClosing = False
            Exit Sub
        End If

        ImageLoading.Visible = False

        ' On a worker exception both the grid and the no-records image stay hidden, and only a
        ' generic message appears.
        If e.Error IsNot Nothing Then
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Counts current rows to choose between the no-records image and the grid; the grid is
        ' bound to dtTable either way.
        If dtTable.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
        End If

        DataGridView1.RowTemplate.Height = 35
        DataGridView1.DataSource = dtTable
        DataGridView1.ClearSelection()
    End Sub
    Private Sub frmproductreport_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles BtnExcelExport.Click
        ' Exports dtTable2 rather than the grid table, so the sheet has the serial-number column
        ' and the blank trailing columns.
        If DisableExport = False Then
            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Return
            End If

            Try
                Using excelWorkbook As New OfficeOpenXml.ExcelPackage
                    Dim excelSheet As OfficeOpenXml.ExcelWorksheet = excelWorkbook.Workbook.Worksheets.Add("Items Not Moving")
                    ' With the header flag set, row 1 gets the dtTable2 column names; the next
                    ' lines overwrite them with display headings.
                    excelSheet.Cells("A1").LoadFromDataTable(dtTable2, True)
                    excelSheet.Cells.[Style].Font.SetFromFont(New Drawing.Font("Calibri", 11))

                    excelSheet.Column(1).Width = 15
                    excelSheet.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center

                    excelSheet.Column(2).Width = 75

                    excelSheet.Column(3).Width = 20
                    excelSheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right


                    excelSheet.Cells("A1").Value = "SNo."
                    excelSheet.Cells("B1").Value = "Item Name"
                    excelSheet.Cells("C1").Value = "Available Stock"
                    ' D1 to H1 are blanked so the unused columns have no heading.
                    excelSheet.Cells("D1").Value = ""
                    excelSheet.Cells("E1").Value = ""
                    excelSheet.Cells("F1").Value = ""
                    excelSheet.Cells("G1").Value = ""
                    excelSheet.Cells("H1").Value = ""

                    ' Styles the whole first row across every sheet column, not only A to H.
                    Dim ColumnsCells As OfficeOpenXml.ExcelRange = excelSheet.Cells("A1:XFD1")
                    ColumnsCells.Style.Font.Bold = True
                    ColumnsCells.[Style].HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    ColumnsCells.[Style].VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    ColumnsCells.[Style].Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    ColumnsCells.[Style].Fill.BackgroundColor.SetColor(Drawing.Color.WhiteSmoke)

                    Dim sfd1 As New SaveFileDialog() With {.FileName = "Items_Not_Moving", _
                                               .Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*", _
                                               .FilterIndex = 1}

                    If sfd1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        ' Creates or truncates the target file before writing the package bytes;
                        ' Process.Start then opens the file with its associated application.
                        IO.File.Create(sfd1.FileName).Close()
                        IO.File.WriteAllBytes(sfd1.FileName, excelWorkbook.GetAsByteArray())

                        Me.Cursor = Cursors.Default
                        Process.Start(sfd1.FileName)
                    End If
                    Me.Cursor = Cursors.Default
                End Using

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub frmproductreport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling while the worker runs keeps the form alive until the results arrive; the flag
        ' makes the completion handler call Close again, and that call passes this check.
        If BackgroundLoadGrid.IsBusy Then
            CheckClosing = True
            e.Cancel = True
            Exit Sub
        End If
        ItemNames.Clear()
        ProductIds.Clear()
        dtTable2 = Nothing
    End Sub
    Private Sub frmproductreport_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In admin mode without the report.export role, grid selection is narrowed to single cells
        ' and clipboard copy is disabled. All four output buttons are then switched off through
        ' DisableExport and given a tooltip.
        If (AccessControl.IsAdminMode = True) Then
            If AccessControl.IsRoleValid("report.export") = False Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView1.MultiSelect = False
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                DisableExport = True
                ToolTip1.SetToolTip(BtnExcelExport, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(BtnExportPdf, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(BtnEmail, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(BtnPrint, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub

    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles BtnExportPdf.Click
        If DisableExport = False Then
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Return
            End If

            ' PDF, print and email all call fnCreateReportPdf and differ only in the mode string
            ' they pass.
            fnCreateReportPdf("EXPORT")
        End If
    End Sub
    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If DisableExport = False Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Return
            End If

            fnCreateReportPdf("PRINT")
        End If
    End Sub
    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles BtnEmail.Click
        If DisableExport = False Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Return
            End If

            fnCreateReportPdf("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' Builds the report from the header data (DataSet1) and dtTable2 (DataSet2), then passes it
    ''' with the mode to InvoicePrinter2.HandleReportAction. dtTable2 must hold at least one row,
    ''' and it only gets rows once the worker has produced results.
    ''' </summary>
    Private Sub fnCreateReportPdf(ReportMode As String)
        If dtTable2.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim ResponseMessage As String = String.Empty
        dtReportTable = BillingData.GetHeaderPrintData("")
        Me.Cursor = Cursors.WaitCursor

        Dim Report1 As New Microsoft.Reporting.WinForms.LocalReport

        Try
            Report1.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dtReportTable))
            Report1.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", dtTable2))

            Report1.ReportEmbeddedResource = "ZalvoVia.rptstockitemsnotmoving.rdlc"

            Dim dirName As String = String.Empty
            dirName = IO.Path.Combine(IO.Path.GetTempPath, "ZalvoVia")

            ' The temp folder is deleted and recreated on every call, so files left by earlier
            ' runs are removed before the new one is written.
            If Not IO.Directory.Exists(dirName) Then
                IO.Directory.CreateDirectory(dirName)
            Else
                IO.Directory.Delete(dirName, True)
                IO.Directory.CreateDirectory(dirName)
            End If

            Dim FileName As String = "Items_Not_Moving.pdf"
            ' The full output path is kept in the FPath field after the call.
            FPath = dirName & "\" & FileName
            ResponseMessage = InvoicePrinter2.HandleReportAction(ReportMode, dirName, FileName, FPath, Report1, "", "")
            Report1.Dispose()

            Me.Cursor = Cursors.Default
            ' Only EXPORT gets a success message; INVALID shows an error, and any other response
            ' shows nothing.
            If (ResponseMessage = "SUCCESS") Then
                If ReportMode = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf (ResponseMessage = "INVALID") Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Any failure while building or handling the report restores the cursor and shows a
            ' generic error.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
End Class
