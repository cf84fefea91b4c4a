' Lists a customer's proforma invoices for a chosen date range and keeps that customer's payment
' alerts, and exports the quotation and proforma tables to Excel. Entering the proforma tab, or
' pressing its search button, sets _fromDate and _toDate and calls LoadInvoices, which refills
' InvoicesTable and rebinds the grid. Clicking a grid row stores the row key in SelectedInvoiceNo,
' and the print and view menu items hand it to other forms through DashboardForm properties. The
' alerts tab follows the same path through LoadAlerts and SelectedAlertId. SaveAlert writes one
' row on the shared _connection inside a transaction, then reloads the alert grid. The two Excel
' exports do the same work on different tables: each copies the table's current view, adds a
' serial column, reorders the columns and writes one sheet.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports System.Drawing.Drawing2D
Imports OfficeOpenXml
Imports System.Data
Imports OfficeOpenXml.Style

Partial Public Class CustomerAccountForm
    Inherits Form

    ''' <summary>
    ''' Set to True after an alert is inserted; nothing in this part sets it back to False.
    ''' </summary>
    Friend HasChanges As Boolean
    ''' <summary>
    ''' Replaced with a new table on each LoadInvoices call and bound to PerformaGrid; the proforma
    ''' export reads its DefaultView.
    ''' </summary>
    Dim InvoicesTable As DataTable

    ''' <summary>
    ''' Shows only a warning when QuotationsTable is empty; otherwise it asks for confirmation and
    ''' then builds and saves the workbook.
    ''' </summary>
    Private Sub ExportQuotationsToExcel(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles ExportQuotLink.LinkClicked
        If QuotationsTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim answer As DialogResult

            ' Button2 is the default, so pressing Enter chooses No.
            answer = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            ' vbNo equals DialogResult.No, and the Then branch is empty, so only a No answer
            ' cancels the export.
            If answer = vbNo Then
            Else
                Dim exportTable As New DataTable
                ' ToTable makes a separate copy that keeps the view's current sort and row filter,
                ' so the column changes below leave the bound table untouched.
                exportTable = QuotationsTable.DefaultView.ToTable()
                ' Inserting at ordinal 0 makes the serial number column A of the sheet.
                exportTable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
                exportTable.Columns.Remove("Id")
                Dim rowIndex As Integer = 0
                ' Depends on implicit conversion: each += turns the text into a number, adds 1 and
                ' stores the result as text again, so the rows get "1", "2", "3" and so on.
                Dim serialNo As String = 1
                ' The loop reads rows by rowIndex and does not use the loop variable; both walk
                ' the rows in the same order, so row i gets serial number i+1.
                For Each row As DataRow In exportTable.Rows
                    exportTable.Rows(rowIndex)("SNo") = serialNo
                    serialNo += 1
                    rowIndex = rowIndex + 1
                Next
                rowIndex = 0
                ' These ordinals must match the headers written in F1 to I1 and the "0.00" formats
                ' on columns 5 to 9. The named columns must exist in QuotationsTable, because this
                ' code runs before the Try.
                exportTable.Columns("CgstAmt").SetOrdinal(5)
                exportTable.Columns("SgstAmt").SetOrdinal(6)
                exportTable.Columns("IgstAmt").SetOrdinal(7)
                exportTable.Columns("TotalAmount").SetOrdinal(8)

                Try
                    Using Excel As New ExcelPackage
                    Dim sheet As ExcelWorksheet = Excel.Workbook.Worksheets.Add("Quotations")
                    ' With True, the column names go into row 1 and the data starts at row 2. The
                    ' header cells are overwritten further down.
                    sheet.Cells("A1").LoadFromDataTable(exportTable, True)


                    ' EPPlus columns count from 1, so 4 is D (the date) and 10 is J (the
                    ' valid-till date). A number format only changes cells that hold DateTime
                    ' values.
                    sheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                    sheet.Column(10).Style.Numberformat.Format = "dd-MMM-yy"

                    sheet.Column(5).Style.Numberformat.Format = "0.00"
                    sheet.Column(6).Style.Numberformat.Format = "0.00"
                    sheet.Column(7).Style.Numberformat.Format = "0.00"
                    sheet.Column(8).Style.Numberformat.Format = "0.00"
                    sheet.Column(9).Style.Numberformat.Format = "0.00"

                    sheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                    sheet.Column(1).Width = 15
                    sheet.Column(2).Width = 15
                    sheet.Column(3).Width = 15
                    sheet.Column(4).Width = 15
                    sheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    sheet.Column(5).Width = 15
                    sheet.Column(6).Width = 15
                    sheet.Column(7).Width = 15
                    sheet.Column(8).Width = 15
                    sheet.Column(9).Width = 15
                    sheet.Column(10).Width = 15
                    sheet.Column(10).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left

                    ' Replaces the raw DataTable column names in row 1. The labels depend on the
                    ' column order set before LoadFromDataTable.
                    sheet.Cells("A1").Value = "S.No."
                    sheet.Cells("B1").Value = "Type"
                    sheet.Cells("C1").Value = "Quotation No."
                    sheet.Cells("D1").Value = "Date"
                    sheet.Cells("E1").Value = "Sub Total"
                    sheet.Cells("F1").Value = "CGST Amount"
                    sheet.Cells("G1").Value = "SGST Amount"
                    sheet.Cells("H1").Value = "IGSTAmount"
                    sheet.Cells("I1").Value = "Total Amount"
                    sheet.Cells("J1").Value = "Valid Till"

                    With sheet.Cells("A1:J1")
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        .Style.Fill.PatternType = ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    End With

                    Dim saveDialog As New SaveFileDialog

                    ' Dashes become underscores, so the range in the file name reads as
                    ' dd_MM_yyyy.
                    Dim fromText As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim toText As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")

                    ' The name has no extension. With filter index 1 and the dialog's default
                    ' AddExtension, ".xlsx" is added.
                    saveDialog.FileName = AppUtilities.SanitizeFileName(_clientName) & "_Quotations_" & fromText & "_to_" & toText
                    saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    saveDialog.FilterIndex = 1

                    If saveDialog.ShowDialog() = DialogResult.OK Then
                        ' Create followed by Close makes an empty file or truncates an existing
                        ' one. WriteAllBytes then writes the whole serialized package, and
                        ' Process.Start opens the file in the program associated with it.
                        File.Create(saveDialog.FileName).Close()
                        File.WriteAllBytes(saveDialog.FileName, Excel.GetAsByteArray)
                        Cursor = Cursors.Default
                        Process.Start(saveDialog.FileName)
                    End If

                    Cursor = Cursors.Default
                    exportTable = Nothing
                    End Using
                Catch ex As Exception
                    Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases a COM reference and then forces a garbage collection, whether or not the release
    ''' succeeded. Setting sender to Nothing clears only the local ByVal copy.
    ''' </summary>
    Private Sub ReleaseComObject(ByVal sender As Object)
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(sender)
            sender = Nothing
        Catch ex As Exception
            sender = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' _suppressReload works once: when it is set, this tab entry keeps the current range and grid
    ''' and clears the flag, so the next entry resets the range again.
    ''' </summary>
    Private Sub ApplyDefaultDateRange(ByVal sender As Object, ByVal e As EventArgs) Handles PerformaInvoicesTab.Enter
        If _suppressReload = True Then
            _suppressReload = False
            Exit Sub
        End If
        ' The default range runs from thirty days before now up to now, time of day included.
        _fromDate = AppUtilities.AddDaysTo(Now, -30)
        _toDate = Now
        PerformaFromPicker.Value = _fromDate
        PerformaToPicker.Value = _toDate
        ' The group caption shows the range in dd-MM-yyyy form.
        PerformaGroup.Text = "Proforma Invoice(s) History (" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadInvoices()
    End Sub

    Private Sub LoadInvoices()
        Using Sqlconn As New SqlCeConnection(_connectionString)
            ' Sorted by Id descending, so the newest invoices come first. Id is selected last and
            ' stays on the grid as the hidden row key.
            Using cmd As New SqlCeCommand("SELECT InvoiceType, PerformaInvNo, TranDate, SubTotalAmount, TotalAmount, CgstAmt, SgstAmt, IgstAmt, ValidTill, Id from PerformaInvoiceRegister where AccountId = @AccountId and AccountType = @AccountType and TranDate >= @From and TranDate <= @To Order By Id Desc", Sqlconn)
                With cmd
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", _clientId2)
                    .Parameters.AddWithValue("@From", _fromDate.Date)
                    .Parameters.AddWithValue("@To", _toDate)
                    Using sda As New SqlCeDataAdapter(cmd)
                        InvoicesTable = New DataTable
                        sda.Fill(InvoicesTable)
                    End Using
                End With
            End Using
        End Using

        ' An empty result hides the grid and the export link and shows the placeholder image
        ' instead.
        If InvoicesTable.Rows.Count <= 0 Then
            NoPerformaImage.Visible = True
            PerformaGrid.Visible = False
            ExportPerformaLink.Visible = False
        Else
            NoPerformaImage.Visible = False
            PerformaGrid.Visible = True
            ExportPerformaLink.Visible = True
        End If

        ' The en-IN culture gives the amount columns Indian digit grouping, for example 1234567.5
        ' shows as 12,34,567.50 with a two-decimal format.
        PerformaGrid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        PerformaGrid.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        PerformaGrid.Columns(6).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        PerformaGrid.Columns(7).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        PerformaGrid.Columns(8).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

        PerformaGrid.RowTemplate.Height = 35
        PerformaGrid.DataSource = InvoicesTable
        ' Column 10 is hidden, but ShowInvoiceMenu still reads it as the key of the clicked row.
        PerformaGrid.Columns(10).Visible = False

    End Sub

    ''' <summary>
    ''' Runs after every rebind, so a reload never leaves a row shown as selected.
    ''' </summary>
    Private Sub ClearGridSelection(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles PerformaGrid.DataBindingComplete
        PerformaGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Writes the 1-based display position into cell 0 as each row is painted, so the third visible
    ''' row shows 3 and the numbers follow any re-sort.
    ''' </summary>
    Private Sub NumberInvoiceRows(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles PerformaGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(PerformaGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then PerformaGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Subtracting the form's Location turns the screen mouse position into a point relative to the
    ''' form. In "PoS" mode no menu appears and SelectedInvoiceNo keeps its previous value.
    ''' </summary>
    Private Sub ShowInvoiceMenu(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles PerformaGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim menuX As Integer = MousePosition.X - Me.Location.X - 5
            Dim menuY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuPoint As New Point(menuX, menuY)
            If _salesMode <> "PoS" Then
                PerformaContextMenu.Show(Me, menuPoint)
                ' Show does not block, so the key is stored right after the menu opens and before
                ' any menu item can be clicked.
                SelectedInvoiceNo = PerformaGrid.Rows(e.RowIndex).Cells(10).Value.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hands the document type and number to the preview through DashboardForm properties set
    ''' before Show. If the preview is already visible, only those properties change.
    ''' </summary>
    Private Sub PrintProformaInvoice(ByVal sender As Object, ByVal e As EventArgs) Handles PerformaPrintMenuItem.Click
        My.Forms.DashboardForm.DocumentType = "PROFORMA INVOICE"
        My.Forms.DashboardForm.DocumentNumber = SelectedInvoiceNo
        Cursor = Cursors.WaitCursor
        If My.Forms.PrintPreviewForm2.Visible = False Then
            My.Forms.PrintPreviewForm2.Show(Me)
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The number and caller are set only when the invoice form is not already open, so an open
    ''' form's values are left as they are.
    ''' </summary>
    Private Sub OpenSelectedProformaInvoice(ByVal sender As Object, ByVal e As EventArgs) Handles PerformaViewMenuItem.Click
        If My.Forms.ProformaInvoiceForm.Visible = False Then
            My.Forms.DashboardForm.DocumentNumber = SelectedInvoiceNo
            My.Forms.DashboardForm.CallerForm = "Client Proforma Invoice"
            My.Forms.ProformaInvoiceForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Uses the picker values as they are, with their time of day, unlike the tab-entry default,
    ''' which takes now.
    ''' </summary>
    Private Sub OnDateRangeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PerformaSearchButton.Click
        _fromDate = PerformaFromPicker.Value
        _toDate = PerformaToPicker.Value
        PerformaGroup.Text = "Proforma Invoice History (" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadInvoices()
    End Sub

    ''' <summary>
    ''' Follows the same steps as the quotation export, applied to InvoicesTable.
    ''' </summary>
    Private Sub ExportProformaInvoicesToExcel(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles ExportPerformaLink.LinkClicked
        If InvoicesTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim answer As DialogResult

            answer = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If answer = vbNo Then
            Else
                Dim exportTable As New DataTable
                exportTable = InvoicesTable.DefaultView.ToTable()
                exportTable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
                exportTable.Columns.Remove("Id")
                Dim rowIndex As Integer = 0
                Dim serialNo As String = 1
                For Each row As DataRow In exportTable.Rows
                    exportTable.Rows(rowIndex)("SNo") = serialNo
                    serialNo += 1
                    rowIndex = rowIndex + 1
                Next
                rowIndex = 0
                ' Trace: after SNo is added and Id removed, the order is SNo, InvoiceType,
                ' PerformaInvNo, TranDate, SubTotalAmount, TotalAmount, CgstAmt, SgstAmt, IgstAmt,
                ' ValidTill. The four moves give ..., SubTotalAmount, CgstAmt, SgstAmt, IgstAmt,
                ' TotalAmount, ValidTill, which matches headers E to J.
                exportTable.Columns("CgstAmt").SetOrdinal(5)
                exportTable.Columns("SgstAmt").SetOrdinal(6)
                exportTable.Columns("IgstAmt").SetOrdinal(7)
                exportTable.Columns("TotalAmount").SetOrdinal(8)

                Try
                    Using Excel As New ExcelPackage
                    Dim sheet As ExcelWorksheet = Excel.Workbook.Worksheets.Add("Proforma Invoices")
                    sheet.Cells("A1").LoadFromDataTable(exportTable, True)


                    sheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                    sheet.Column(10).Style.Numberformat.Format = "dd-MMM-yy"

                    sheet.Column(5).Style.Numberformat.Format = "0.00"
                    sheet.Column(6).Style.Numberformat.Format = "0.00"
                    sheet.Column(7).Style.Numberformat.Format = "0.00"
                    sheet.Column(8).Style.Numberformat.Format = "0.00"
                    sheet.Column(9).Style.Numberformat.Format = "0.00"

                    sheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                    sheet.Column(1).Width = 15
                    sheet.Column(2).Width = 15
                    sheet.Column(3).Width = 15
                    sheet.Column(4).Width = 15
                    sheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    sheet.Column(5).Width = 15
                    sheet.Column(6).Width = 15
                    sheet.Column(7).Width = 15
                    sheet.Column(8).Width = 15
                    sheet.Column(9).Width = 15
                    sheet.Column(10).Width = 15
                    sheet.Column(10).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left

                    sheet.Cells("A1").Value = "S.No."
                    sheet.Cells("B1").Value = "Type"
                    sheet.Cells("C1").Value = "Invoice No."
                    sheet.Cells("D1").Value = "Date"
                    sheet.Cells("E1").Value = "Sub Total"
                    sheet.Cells("F1").Value = "CGST Amount"
                    sheet.Cells("G1").Value = "SGST Amount"
                    sheet.Cells("H1").Value = "IGSTAmount"
                    sheet.Cells("I1").Value = "Total Amount"
                    sheet.Cells("J1").Value = "Valid Till"

                    With sheet.Cells("A1:J1")
                        .Style.Font.Bold = True
                        .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        .Style.Fill.PatternType = ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    End With

                    Dim saveDialog As New SaveFileDialog

                    Dim fromText As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim toText As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")

                    saveDialog.FileName = AppUtilities.SanitizeFileName(_clientName) & "_Proforma_Invoices_" & fromText & "_to_" & toText
                    saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    saveDialog.FilterIndex = 1

                    If saveDialog.ShowDialog() = DialogResult.OK Then
                        File.Create(saveDialog.FileName).Close()
                        File.WriteAllBytes(saveDialog.FileName, Excel.GetAsByteArray)
                        Cursor = Cursors.Default
                        Process.Start(saveDialog.FileName)
                    End If

                    Cursor = Cursors.Default
                    exportTable = Nothing
                    End Using
                Catch ex As Exception
                    Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting index 0 raises ToggleChequeField when the index changes, which clears and disables
    ''' the cheque box before the alerts reload.
    ''' </summary>
    Private Sub ResetAlertForm(ByVal sender As Object, ByVal e As EventArgs) Handles AlertsTab.Enter
        AlertPayTypeCombo.SelectedIndex = 0
        AlertDatePicker.Focus()
        LoadAlerts()
    End Sub

    ''' <summary>
    ''' Runs its checks in order: a disabled account, then the "Add" right, then the required
    ''' fields. Each failure returns before anything touches the database.
    ''' </summary>
    Private Sub SaveAlert(ByVal sender As Object, ByVal e As EventArgs) Handles AlertSaveButton.Click
        If IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim hasErrors As Boolean = False
        If Trim(AlertAmountBox.Text) = "" Then
            hasErrors = True
            AlertAmountErrorIcon.Visible = True
        Else
            AlertAmountErrorIcon.Visible = False
        End If
        ' Pay type index 1 is the one that makes a cheque number required. This matches
        ' ToggleChequeField, which enables the box for any index other than 0.
        If AlertPayTypeCombo.SelectedIndex = 1 And Trim(AlertChequeNoBox.Text) = "" Then
            hasErrors = True
            AlertChequeErrorIcon.Visible = True
        Else
            AlertChequeErrorIcon.Visible = False
        End If
        ' The error icons are always updated, but the warning box appears only when ConfirmActions
        ' is on; both paths return without saving.
        If hasErrors = True Then
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Exit Sub
        Else
            ' The save confirmation is also asked only when ConfirmActions is on.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to save new alert?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If
        ' The amount is passed as trimmed text. Any conversion to the column's type happens when
        ' the command runs, and a failure lands in the Catch below.
        Dim amount As String = Trim(AlertAmountBox.Text)
        Dim payType As String = AlertPayTypeCombo.SelectedItem.ToString
        Dim chequeNo As String = Trim(AlertChequeNoBox.Text)
        Dim sendSms As Boolean = False
        If AlertSendSmsCheck.Checked = True Then
            sendSms = True
        Else
            sendSms = False
        End If
        Dim query As String = String.Empty
        query += "INSERT INTO AlertRegister (AlertDate, Amount, PayType, ChequeNo, SendSMS, AccountType, AccountId, CreatedBy, CreatedOn) "
        query += "VALUES (@AlertDate, @Amount, @PayType, @ChequeNo, @SendSMS, @AccountType, @AccountId, @CreatedBy, @CreatedOn)"

        ' The shared _connection is opened here and closed again on the success path and on both
        ' error paths.
        _connection.Open()

        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()

        Using sqlcmd As New SqlCeCommand
            With sqlcmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                ' .Date removes the time, so the alert is stored at midnight of the picked day.
                .Parameters.AddWithValue("@AlertDate", AlertDatePicker.Value.Date)
                .Parameters.AddWithValue("@Amount", amount)
                .Parameters.AddWithValue("@PayType", payType)
                .Parameters.AddWithValue("@ChequeNo", chequeNo)
                .Parameters.AddWithValue("@SendSMS", sendSms)
                .Parameters.AddWithValue("@AccountId", _clientId2)
                .Parameters.AddWithValue("@AccountType", "CLIENT")
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                ' CreatedOn is given an explicit DateTime type, so the full timestamp is stored.
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                Try
                    .ExecuteNonQuery()
                    ' CommitMode.Immediate writes the commit to the database file before
                    ' returning.
                    transaction.Commit(CommitMode.Immediate)
                    .Dispose()
                    transaction.Dispose()
                    HasChanges = True
                    If _connection.State = ConnectionState.Open Then _connection.Close()

                    DatabaseLogging.LogEvent(String.Format("Alert successfully added"), "User", "Client Dashboard Alert Save")

                    MessageBox.Show(String.Format("Alert Added Successfully"), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Resetting the pay type to index 0 also disables the cheque box through
                    ' ToggleChequeField. The grid is then reloaded so it shows the new row.
                    AlertDatePicker.Value = Now
                    AlertAmountBox.Text = ""
                    AlertPayTypeCombo.SelectedIndex = 0
                    AlertChequeNoBox.Text = ""
                    AlertSendSmsCheck.Checked = False
                    AlertDatePicker.Focus()
                    LoadAlerts()
                Catch ex As Exception
                    ' The rollback has its own Try, so a failed rollback still disposes the
                    ' objects, closes the connection and logs that second error under its own
                    ' source name.
                    Try
                        transaction.Rollback()
                        .Dispose()
                        transaction.Dispose()
                    Catch ex2 As Exception
                        .Dispose()
                        transaction.Dispose()
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Dashboard Alert Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    .Dispose()
                    transaction.Dispose()
                    ' The log receives only the first 250 characters of the exception text.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Dashboard Alert Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Loads every alert for the client regardless of date, oldest first by Id, into AlertsTable,
    ''' and rebinds AlertGrid. It is Friend, so code outside this class can refresh the grid.
    ''' </summary>
    Friend Sub LoadAlerts()

        Using Sqlconn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand("SELECT AlertDate, Amount, PayType, ChequeNo, SendSMS, Id from AlertRegister where AccountType = @AccountType and AccountId = @AccountId Order By Id ASC", Sqlconn)
                With cmd
                    .Parameters.AddWithValue("@AccountId", _clientId2)
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    Using sda As New SqlCeDataAdapter(cmd)
                        AlertsTable = New DataTable
                        sda.Fill(AlertsTable)
                    End Using
                End With
            End Using
        End Using

        If AlertsTable.Rows.Count <= 0 Then
            NoAlertImage.Visible = True
            AlertGrid.Visible = False
            ExportAlertLink.Visible = False
        Else
            NoAlertImage.Visible = False
            AlertGrid.Visible = True
            ExportAlertLink.Visible = True
        End If

        ' Column 2 gets the en-IN digit grouping.
        AlertGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

        AlertGrid.RowTemplate.Height = 35
        AlertGrid.DataSource = AlertsTable
        ' Column 6 is hidden, but ShowAlertMenu reads it as the alert key.
        AlertGrid.Columns(6).Visible = False

    End Sub

    Private Sub ClearAlertGridSelection(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles AlertGrid.DataBindingComplete
        AlertGrid.ClearSelection()
    End Sub

    Private Sub NumberAlertRows(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles AlertGrid.RowPrePaint
        ' Numbers the alert rows by display position, in the same way NumberInvoiceRows does.
        If e.RowIndex >= 0 Then
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(AlertGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then AlertGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Unlike the invoice grid, this menu opens in every sales mode.
    ''' </summary>
    Private Sub ShowAlertMenu(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles AlertGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim menuX As Integer = MousePosition.X - Me.Location.X - 5
            Dim menuY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuPoint As New Point(menuX, menuY)
            AlertContextMenu.Show(Me, menuPoint)
            SelectedAlertId = AlertGrid.Rows(e.RowIndex).Cells(6).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Index 0 clears and disables the cheque number and hides its mandatory marker. Any other
    ''' index enables the box and shows the marker.
    ''' </summary>
    Private Sub ToggleChequeField(ByVal sender As Object, ByVal e As EventArgs) Handles AlertPayTypeCombo.SelectedIndexChanged
        If AlertPayTypeCombo.SelectedIndex = 0 Then
            ChequeMandatoryLabel.Visible = False
            AlertChequeNoBox.Text = ""
            AlertChequeNoBox.Enabled = False
        Else
            AlertChequeNoBox.Enabled = True
            ChequeMandatoryLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Editing needs the "Update" right, while SaveAlert checks "Add". The alert key and the client
    ''' id go to the editor through DashboardForm, and only when the editor is not already open.
    ''' </summary>
    Private Sub OpenAlertEditor(ByVal sender As Object, ByVal e As EventArgs) Handles AlertMenuItem.Click
        If IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If UserRights.IsAllowed("customer", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If My.Forms.AlertEditForm.Visible = False Then
            My.Forms.DashboardForm.DocumentNumber = SelectedAlertId
            My.Forms.DashboardForm.SelectedId = _clientId2
            My.Forms.AlertEditForm.Show(Me)
        End If
    End Sub

End Class
