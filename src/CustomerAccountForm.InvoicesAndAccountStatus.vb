' Handles the customer account form's alert deletion, Excel exports of alerts and invoices, the
' invoice list for a date range, invoice viewing and printing, and enabling or disabling the
' account. The invoice path runs from InitializeDateRange or DateRangeChanged into
' LoadInvoiceGrid, which refills _invoiceListTable and binds it to InvoiceGrid. A grid click
' stores _selectedInvoiceId, which the view, print and delete menu items then read. Both database
' changes run inside a SqlCe transaction and set isEdited when they succeed. ToggleAccountStatus
' sets _suppressReload so that the next entry into InvoicesTab skips one reload.
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Becomes True after a successful alert delete or account status change. Nothing in this file
    ''' sets it back to False, so it records that something changed while the form was open.
    ''' </summary>
    Friend isEdited As Boolean

    ''' <summary>
    ''' The guards run in order: the account must be enabled, the user needs the customer Delete
    ''' right, then a Yes/No prompt whose default button is No. Only after all three does it remove
    ''' the row with SelectedAlertId, using the form-level _connection, which this method opens and
    ''' closes itself.
    ''' </summary>
    Private Sub DeleteSelectedAlert(sender As Object, e As EventArgs) Handles WorkoutDeleteMenuItem.Click
        If IsAccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim pr As Boolean = UserRights.IsAllowed("customer", "Delete")
        If pr = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to delete selected alert?" & Environment.NewLine & Environment.NewLine _
                                    & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim strUpdate As String = String.Empty
        strUpdate &= "Delete from AlertRegister WHERE Id = @Id"

        ' _connection is shared at form level, so it has to be closed on every exit path, or the
        ' next Open here fails because the connection is already open.
        _connection.Open()
        Dim dbTrans As SqlCeTransaction = _connection.BeginTransaction

        Using DBCmd As New SqlCeCommand
            DBCmd.Transaction = dbTrans
            DBCmd.Connection = _connection
            DBCmd.CommandType = CommandType.Text
            DBCmd.CommandText = strUpdate
            DBCmd.Parameters.AddWithValue("@Id", SelectedAlertId)
            Try
                DBCmd.ExecuteNonQuery()
                ' CommitMode.Immediate flushes the commit to the database file at once instead of
                ' deferring it.
                dbTrans.Commit(CommitMode.Immediate)
                DBCmd.Dispose()
                dbTrans.Dispose()
                isEdited = True
                If _connection.State = ConnectionState.Open Then _connection.Close()
                DatabaseLogging.LogEvent(String.Format("Alert deleted successfully"), "User", "Client Dashboard Alert Delete")
                MessageBox.Show(String.Format("Alert Deleted Successfully!!"), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' LoadAlerts runs after the connection is closed and the success message is
                ' dismissed, so the list then shows only the remaining alerts.
                LoadAlerts()
            Catch ex As Exception
                ' If the rollback itself throws, the inner handler logs that second error under
                ' the "RB" source and exits, so the original error is not logged in that case.
                Try
                    dbTrans.Rollback()
                    DBCmd.Dispose()
                    dbTrans.Dispose()
                Catch ex2 As Exception
                    DBCmd.Dispose()
                    dbTrans.Dispose()
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Dashboard Alert Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                DBCmd.Dispose()
                dbTrans.Dispose()
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Dashboard Alert Delete")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and the period, and swallows any other key
    ''' by setting Handled. Unlike the amount box, it does not limit how many periods are typed.
    ''' </summary>
    Private Sub AllowNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles AlertChequeNoBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Three checks run in turn on each key. The first rejects anything but digits, control keys
    ''' and the period. The second rejects a second period. The third rejects a digit typed after
    ''' the point once two decimals exist. For "12.34" the point is at index 2 and the length is 5,
    ''' so 5 − 2 = 3 and a digit with the caret after the point is refused, while one typed before
    ''' the point still goes in.
    ''' </summary>
    Private Sub AllowDecimalKeyPress2(sender As Object, e As KeyPressEventArgs) Handles AlertAmountBox.KeyPress
        ' allow backspace key and allow only 1 decimal point in number 
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If (AlertAmountBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If

        If AlertAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AlertAmountBox.SelectionStart > AlertAmountBox.Text.IndexOf(".") AndAlso AlertAmountBox.Text.Length - AlertAmountBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Exports the alert rows, in the order and filter of AlertsTable's DefaultView, into a
    ''' one-sheet workbook. The user saves it and it is then opened with its associated program.
    ''' </summary>
    Private Sub ExportPaymentAlertsToExcel(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ExportAlertLink.LinkClicked
        If AlertsTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim dtTblExcel As New DataTable
        ' ToTable builds a new table, so adding SNo and dropping Id here leaves AlertsTable
        ' untouched.
        dtTblExcel = AlertsTable.DefaultView.ToTable
        ' SNo goes in at position 0 and Id is removed, so sheet column A holds the serial number.
        ' The date and two-decimal formats below apply to whatever lands in columns B and C after
        ' this shift.
        dtTblExcel.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        dtTblExcel.Columns.Remove("Id")

        Dim cntr As Integer = 0
        ' snt is a String holding "1". snt += 1 converts it to a number, adds 1 and stores the
        ' text back, so the rows get "1", "2", "3" and so on, while cntr walks the row index in
        ' step with the loop.
        Dim snt As String = 1
        For Each dr As DataRow In dtTblExcel.Rows
            dtTblExcel.Rows(cntr)("SNo") = snt
            snt += 1
            cntr += 1
        Next

        cntr = 0

        Try
            Using xlspkg As New OfficeOpenXml.ExcelPackage
            Dim xlsws As OfficeOpenXml.ExcelWorksheet = xlspkg.Workbook.Worksheets.Add("Payment Alerts")

            ' LoadFromDataTable with True writes the column names into row 1 and the data from row
            ' 2 on. The captions set below then overwrite those names.
            xlsws.Cells("A1").LoadFromDataTable(dtTblExcel, True)
            xlsws.Column(2).Style.Numberformat.Format = "dd-MMM-yy"
            xlsws.Column(3).Style.Numberformat.Format = "0.00"
            xlsws.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))
            xlsws.Column(1).Width = 15
            xlsws.Column(2).Width = 15
            xlsws.Column(3).Width = 15
            xlsws.Column(4).Width = 15
            xlsws.Column(5).Width = 15
            xlsws.Column(6).Width = 15

            xlsws.Cells("A1").Value = "S.No."
            xlsws.Cells("B1").Value = "Date"
            xlsws.Cells("C1").Value = "Amount"
            xlsws.Cells("D1").Value = "Payment Type"
            xlsws.Cells("E1").Value = "Cheque No."
            xlsws.Cells("F1").Value = "Send SMS"

            ' The header styling covers A1:F1, six columns. If the exported table gains or loses a
            ' column, this range and the captions must change with it.
            Dim headerCells As OfficeOpenXml.ExcelRange = xlsws.Cells("A1:F1")
            headerCells.Style.Font.Bold = True
            headerCells.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            headerCells.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            headerCells.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            headerCells.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim xlDialog As New SaveFileDialog
            Dim clientFileName As String = AppUtilities.SanitizeFileName(_clientName)
            xlDialog.FileName = clientFileName & "_Payment_Alerts"
            xlDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            xlDialog.FilterIndex = 1

            ' File.Create followed by Close creates or empties the chosen file before
            ' WriteAllBytes writes the package to it. Process.Start then opens the file with the
            ' program tied to its extension. If the user cancels, nothing is written. An error
            ' anywhere in the export shows the generic message and is not logged.
            If xlDialog.ShowDialog = DialogResult.OK Then
                File.Create(xlDialog.FileName).Close()
                File.WriteAllBytes(xlDialog.FileName, xlspkg.GetAsByteArray())
                Me.Cursor = Cursors.Default
                System.Diagnostics.Process.Start(xlDialog.FileName)
            End If
            Me.Cursor = Cursors.Default
            dtTblExcel = Nothing
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs each time the Invoices tab is entered. When _suppressReload is set, this one entry is
    ''' skipped and the flag cleared. Otherwise the range resets, with −30 passed to AddDaysTo for
    ''' the start, and the grid reloads, which drops any range the user picked earlier.
    ''' </summary>
    Private Sub InitializeDateRange(sender As Object, e As EventArgs) Handles InvoicesTab.Enter
        If _suppressReload Then
            _suppressReload = False
            Exit Sub
        End If

        _fromDate = AppUtilities.AddDaysTo(Now, -30)
        _toDate = Now
        InvoicesFromPicker.Value = _fromDate
        InvoiceToPicker.Value = _toDate

        InvoiceGroupBox.Text = "Invoices (" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadInvoiceGrid()

        ' The print menu item is only hidden here and never shown again in this file, so once
        ' hidden it stays hidden while the form is open.
        If BillingData.GetPrintInvoiceType("").Contains("PoS") OrElse DashboardForm.BusinessType = "Point of Sale" Then
            PrintInvoiceMenuItem.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Loads this client's sale invoices, highest Id first, into a new _invoiceListTable and binds
    ''' it to InvoiceGrid. An empty result hides the grid and the export link and shows the
    ''' placeholder image instead.
    ''' </summary>
    Private Sub LoadInvoiceGrid()
        Dim strQuery As String

        strQuery = "SELECT InvoiceType, InvoiceNo, TranDate, SubTotalAmount, TotalAmount, Remarks, Id from SaleInvoices where AccountId = @AccountId and AccountType = @AccountType and TranDate >= @From and TranDate < @To Order By Id Desc"
        Using DBconn As New SqlCeConnection(_connectionString)
            Using DBCmd As New SqlCeCommand(strQuery, DBconn)
                With DBCmd
                    .Parameters.AddWithValue("@AccountId", _clientId2)
                    ' AccountType is fixed to "CLIENT", so rows of other account types with the
                    ' same AccountId are left out.
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    ' The bounds use whole days: from midnight of the start date up to midnight
                    ' after the end date. With a From of 10-03 14:00, the query starts at 10-03 00:00.
                    .Parameters.AddWithValue("@From", _fromDate.Date)
                    .Parameters.AddWithValue("@To", _toDate.Date.AddDays(1))
                    Using DBAdpt As New SqlCeDataAdapter(DBCmd)
                        ' _invoiceListTable holds the invoice rows, and the invoice export reads it.
                        _invoiceListTable = New DataTable
                        DBAdpt.Fill(_invoiceListTable)
                    End Using
                End With
            End Using
        End Using

        If _invoiceListTable.Rows.Count <= 0 Then
            NoInvoicesImage.Visible = True
            InvoiceGrid.Visible = False
            ExportInvoiceLink.Visible = False
        Else
            NoInvoicesImage.Visible = False
            InvoiceGrid.Visible = True
            ExportInvoiceLink.Visible = True
        End If

        ' The column indexes fit a leading row-number column, filled by AddRowNumbers, ahead of
        ' the query's columns: 1 is the invoice type, 4 and 5 the two amounts, and 7 the Id that
        ' is hidden and read as the selected invoice. en-IN makes amounts in numeric cell formats
        ' group digits the Indian way, as in 1,00,000.
        InvoiceGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        InvoiceGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ' The row template only shapes rows created after it is set, so it has to come before
        ' DataSource for the bound rows to be 35 pixels high.
        InvoiceGrid.RowTemplate.Height = 35
        InvoiceGrid.DataSource = _invoiceListTable
        InvoiceGrid.Columns(7).Visible = False
    End Sub

    ''' <summary>
    ''' Binding leaves a row selected; clearing it means no row looks chosen until the user clicks
    ''' one.
    ''' </summary>
    Private Sub ClearGridSelection2(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles InvoiceGrid.DataBindingComplete
        InvoiceGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Writes each row's 1-based position into column 0 just before the row paints, so the numbers
    ''' follow the grid's current order: the top row shows 1, the next 2.
    ''' </summary>
    Private Sub AddRowNumbers(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles InvoiceGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(InvoiceGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then InvoiceGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Takes both pickers as they stand, updates the caption with the chosen dates and reloads the
    ''' grid.
    ''' </summary>
    Private Sub DateRangeChanged(sender As Object, e As EventArgs) Handles InvoiceSearchButton.Click
        ' The picker values include time of day, and LoadInvoiceGrid compares whole days.
        _fromDate = InvoicesFromPicker.Value
        _toDate = InvoiceToPicker.Value

        InvoiceGroupBox.Text = "Invoice(s) (" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadInvoiceGrid()
    End Sub

    ''' <summary>
    ''' Shows the invoice menu at the mouse position, turned into form coordinates by subtracting
    ''' the form's location and fixed offsets of 5 and 23 pixels. This happens only outside the PoS,
    ''' Point of Sale and Restaurant modes.
    ''' </summary>
    Private Sub ShowInvoiceContextMenu(sender As Object, e As DataGridViewCellEventArgs) Handles InvoiceGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim loc As Point = New Point(x, y)
            If _salesMode <> "PoS" AndAlso DashboardForm.BusinessType <> "Point of Sale" AndAlso DashboardForm.BusinessType <> "Restaurant" Then
                InvoiceContextMenu.Show(Me, loc)
                ' _selectedInvoiceId is only refreshed when the menu is shown. In PoS, Point of Sale and
                ' Restaurant modes it keeps the value from an earlier click.
                _selectedInvoiceId = InvoiceGrid.Rows(e.RowIndex).Cells(7).Value.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the viewer for the business type: InvoiceForm2 for General, InvoiceForm for
    ''' Professional. First it puts the selected Id and "Client Invoice" into DashboardForm's shared
    ''' fields. Other business types do nothing, and if the viewer is already visible it is left as
    ''' is and those fields are not updated.
    ''' </summary>
    Private Sub OpenInvoicePreview(sender As Object, e As EventArgs) Handles ViewInvoiceMenuItem.Click
        Select Case DashboardForm.BusinessType
            Case "General"
                If Not InvoiceForm2.Visible Then
                    DashboardForm.DocumentNumber = _selectedInvoiceId 'Invoice ID
                    DashboardForm.CallerForm = "Client Invoice"
                    InvoiceForm2.Show(Me)
                End If
            Case "Professional"
                If Not InvoiceForm.Visible Then
                    DashboardForm.DocumentNumber = _selectedInvoiceId 'Invoice ID
                    DashboardForm.CallerForm = "Client Invoice"
                    InvoiceForm.Show(Me)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The document type comes from the type cell of the grid's current row, and the number comes
    ''' from _selectedInvoiceId, set by the last click. The two match when the menu was opened from
    ''' the clicked row. If the preview is already visible, only the cursor is reset.
    ''' </summary>
    Private Sub OpenInvoiceDocument(sender As Object, e As EventArgs) Handles PrintInvoiceMenuItem.Click
        If InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(1).Value.ToString = "Bill of Supply" Then
            DashboardForm.DocumentType = "BILL OF SUPPLY"
        Else
            DashboardForm.DocumentType = "INVOICE"
        End If
        DashboardForm.DocumentNumber = _selectedInvoiceId
        Me.Cursor = Cursors.WaitCursor

        If PrintPreviewForm2.Visible = False Then
            PrintPreviewForm2.Show(Me)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passes DeleteInvoice the Id stored by the last grid click together with the client name.
    ''' </summary>
    Private Sub DeleteSelectedInvoice(sender As Object, e As EventArgs) Handles DeleteInvoiceMenuItem.Click
        DeleteInvoice(_selectedInvoiceId, _clientName)
    End Sub

    ''' <summary>
    ''' Follows the same steps as the alert export, working from _invoiceListTable's DefaultView.
    ''' After SNo is added and Id dropped, columns A to G are serial number, type, number, date, sub
    ''' total, total and remarks. So the date format goes on column 4, two decimals on column 5 (Sub
    ''' Total), and remarks get a width of 40.
    ''' </summary>
    Private Sub ExportInvoicesToExcel(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ExportInvoiceLink.LinkClicked
        If _invoiceListTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim dtTblExcel As DataTable
        dtTblExcel = New DataTable
        dtTblExcel = _invoiceListTable.DefaultView.ToTable
        dtTblExcel.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        dtTblExcel.Columns.Remove("Id")

        Dim cntr As Integer = 0
        Dim snt As String = 1
        For Each dr As DataRow In dtTblExcel.Rows
            dtTblExcel.Rows(cntr)("SNo") = snt
            snt += 1
            cntr += 1
        Next
        cntr = 0

        Try
            Using xlspkg As New OfficeOpenXml.ExcelPackage
            Dim xlsws As OfficeOpenXml.ExcelWorksheet = xlspkg.Workbook.Worksheets.Add("Customer Invoices")

            xlsws.Cells("A1").LoadFromDataTable(dtTblExcel, True)
            xlsws.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
            xlsws.Column(5).Style.Numberformat.Format = "0.00"
            xlsws.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))
            xlsws.Column(1).Width = 15
            xlsws.Column(2).Width = 15
            xlsws.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            xlsws.Column(3).Width = 15
            xlsws.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            xlsws.Column(4).Width = 15
            xlsws.Column(5).Width = 15
            xlsws.Column(6).Width = 15
            xlsws.Column(7).Width = 40

            xlsws.Cells("A1").Value = "S.No."
            xlsws.Cells("B1").Value = "Type"
            xlsws.Cells("C1").Value = "Invoice No."
            xlsws.Cells("D1").Value = "Date"
            xlsws.Cells("E1").Value = "Sub Total"
            xlsws.Cells("F1").Value = "Total Amount"
            xlsws.Cells("G1").Value = "Remarks"

            Dim headerCells As OfficeOpenXml.ExcelRange = xlsws.Cells("A1:G1")
            headerCells.Style.Font.Bold = True
            headerCells.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            headerCells.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            headerCells.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            headerCells.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim xlDialog As New SaveFileDialog
            ' The dates in the suggested file name use underscores in the dd_MM_yyyy pattern,
            ' giving a name shaped like Client_Invoices_from_to_to. The client name passes through
            ' SanitizeFileName first.
            Dim FrmDte As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim TDte As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
            xlDialog.FileName = AppUtilities.SanitizeFileName(_clientName) & "_Invoices_" & FrmDte & "_to_" & TDte
            xlDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            xlDialog.FilterIndex = 1

            If xlDialog.ShowDialog = DialogResult.OK Then
                File.Create(xlDialog.FileName).Close()
                File.WriteAllBytes(xlDialog.FileName, xlspkg.GetAsByteArray())
                Me.Cursor = Cursors.Default
                System.Diagnostics.Process.Start(xlDialog.FileName)
            End If

            Me.Cursor = Cursors.Default
            dtTblExcel = Nothing
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passes the client Id through DashboardForm's DocumentType and DocumentNumber, then opens
    ''' ReminderForm modally, so this form waits until it closes.
    ''' </summary>
    Private Sub OpenClientDashboard(sender As Object, e As EventArgs) Handles ReminderPicture.Click
        DashboardForm.DocumentType = "CLIENT DASHBOARD"
        DashboardForm.DocumentNumber = _clientId2
        Dim cf As New ReminderForm
        cf.ShowDialog()
    End Sub

    ''' <summary>
    ''' The button caption sets the direction: a caption containing "Disable" writes INACTIVE and
    ''' any other writes ACTIVE. After a successful update the caption flips, so the next click
    ''' reverses it. _suppressReload is set first, so it stays set even when the permission check or
    ''' the confirmation ends the method early.
    ''' </summary>
    Private Sub ToggleAccountStatus(sender As Object, e As EventArgs) Handles DisableButton.Click
        _suppressReload = True

        Dim pr As Boolean = UserRights.IsAllowed("customer", "Update")
        If pr = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If DisableButton.Text.Contains("Disable") Then
            If MessageBox.Show(String.Format("Are you sure to disable customer '{0}' account?", _clientName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else
            If MessageBox.Show(String.Format("Are you sure to enable customer '{0}' account?", _clientName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim strUpdate As String = String.Empty
        ' UpdatedBy receives Defaults.CompanyName and UpdatedOn the current local time. Status is
        ' the only value that depends on the caption.
        strUpdate &= "UPDATE ClientRegister SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE ClientId = @Id"

        ' Unlike alert deletion, this uses its own connection in a Using block, so disposal closes
        ' it on every exit, including an early Exit Sub.
        Using DBConn = New SqlCeConnection(_connectionString)
            DBConn.Open()
            Dim dbTrans As SqlCeTransaction = DBConn.BeginTransaction
            Using DBCmd As New SqlCeCommand
                With DBCmd
                    .Transaction = dbTrans
                    .Connection = DBConn
                    .CommandType = CommandType.Text
                    .CommandText = strUpdate
                    .Parameters.AddWithValue("@Id", _clientId2)

                    If DisableButton.Text.Contains("Disable") Then
                        .Parameters.AddWithValue("@Status", "INACTIVE")
                    Else
                        .Parameters.AddWithValue("@Status", "ACTIVE")
                    End If

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                End With

                Try
                    DBCmd.ExecuteNonQuery()
                    dbTrans.Commit(CommitMode.Immediate)
                    DBConn.Close()
                    DBCmd.Dispose()
                    dbTrans.Dispose()

                    isEdited = True
                    ' The caption is checked again after the commit. It has not changed yet at
                    ' this point, so the same branch is taken as for the Status parameter.
                    ' IsAccountDisabled, set here, is what gates DeleteSelectedAlert.
                    If DisableButton.Text.Contains("Disable") Then
                        IsAccountDisabled = True
                        AccountStatusLabel.Text = "INACTIVE"
                        AccountStatusLabel.ForeColor = Color.Red
                        DisableButton.Text = "Enable A/c"
                        IsAccountDisabled = True
                        MessageBox.Show(String.Format("'{0}' Customer Account Disabled Successfully!!", _clientName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("'{0}' client account disabled successfully", _clientName), "User", "Client Disable")
                    Else
                        IsAccountDisabled = False
                        AccountStatusLabel.Text = "ACTIVE"
                        AccountStatusLabel.ForeColor = Color.Green
                        DisableButton.Text = "Disable A/c"
                        IsAccountDisabled = False
                        MessageBox.Show(String.Format("'{0}' Customer Account Enabled Successfully!!", _clientName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("'{0}' client account enabled successfully", _clientName), "User", "Client Disable")
                    End If
                Catch ex As Exception
                    ' As in alert deletion, a failed rollback logs only the rollback error under
                    ' "Client Disable RB" and exits. Otherwise the original error is logged under
                    ' "Client Disable".
                    Try
                        dbTrans.Rollback()
                        DBCmd.Dispose()
                        dbTrans.Dispose()
                    Catch ex2 As Exception
                        DBCmd.Dispose()
                        dbTrans.Dispose()
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Disable RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DBCmd.Dispose()
                    dbTrans.Dispose()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Disable")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub
End Class
