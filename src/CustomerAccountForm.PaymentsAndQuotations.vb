' Shows one client's payment and quotation history on two tabs and tidies the contact fields on
' the same form. LoadPayments and LoadQuotations read SQL CE rows for account type CLIENT and
' _clientId2 between the shared _fromDate and _toDate, bind them to grids, and switch between each
' grid and its empty-state image. Clicking a row opens a context menu and stores that row's Id in
' _imagePath or _selectedQuotationId; the menu handlers then pass it through DashboardForm
' properties to print or view forms. Receipt printing first stages one row in TmpPaymentReceipt
' inside a transaction. The remaining handlers filter keystrokes and normalise text when a field
' loses focus.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO

Partial Public Class CustomerAccountForm
    Inherits Form

    ''' <summary>
    ''' Builds an .xlsx from the payment rows currently in view, saves it where the user picks, then
    ''' opens it. Both the empty-table check and the Yes/No prompt can end the export before any
    ''' work is done.
    ''' </summary>
    Private Sub ExportToExcel(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ExportPayHistoryLink.LinkClicked
        If _paymentTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim rsp As DialogResult
            rsp = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If rsp = System.Windows.Forms.DialogResult.No Then

            Else
                Dim dtExcel As New DataTable
                ' DefaultView.ToTable copies rows in the view's current sort and filter, so the
                ' sheet follows the grid. Id is removed from this copy only, leaving _paymentTable
                ' intact for the row-click lookup.
                dtExcel = _paymentTable.DefaultView.ToTable()
                dtExcel.Columns.Remove("Id")
                Try
                    Dim package = New ExcelPackage()
                    Dim ws = package.Workbook.Worksheets.Add("Payment History")
                    ws.Cells("A1").LoadFromDataTable(dtExcel, True)
                    ' After Id is dropped, five columns remain in the SELECT order: TranDate,
                    ' ReceiptNo, Description, Amount, Remarks. The column formats and A1:E1
                    ' headers below rely on that order.
                    ws.Column(1).Style.Numberformat.Format = "dd-MMM-yy"
                    ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                    ws.Column(1).Width = 15
                    ws.Column(2).Width = 15
                    ws.Column(2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    ws.Column(3).Width = 30
                    ws.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    ws.Column(4).Width = 15
                    ws.Column(5).Width = 40
                    ' LoadFromDataTable with True wrote the database column names into row 1;
                    ' these lines overwrite them with display titles.
                    ws.Cells("A1").Value = "Date"
                    ws.Cells("B1").Value = "Receipt No."
                    ws.Cells("C1").Value = "Description"
                    ws.Cells("D1").Value = "Amount"
                    ws.Cells("E1").Value = "Remarks"
                    Dim hdrRange = ws.Cells("A1:E1")
                    hdrRange.Style.Font.Bold = True
                    hdrRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    hdrRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    hdrRange.Style.Fill.PatternType = ExcelFillStyle.Solid
                    hdrRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    Dim saveFileDialog1 As New SaveFileDialog()
                    ' The range dates are written as dd-MM-yyyy and the dashes are then replaced
                    ' with underscores. _fromDate and _toDate are shared with the quotation tab,
                    ' so the file name shows whichever range was last set.
                    Dim frmdate As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim todate As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
                    saveFileDialog1.FileName = AppUtilities.SanitizeFileName(_clientName) & "_Payment_History_" & frmdate & "_to_" & todate
                    saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    saveFileDialog1.FilterIndex = 1
                    If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        ' Creating and closing the file first, then writing the package bytes,
                        ' leaves the chosen path holding only the workbook. Process.Start then
                        ' opens it with the associated application.
                        File.Create(saveFileDialog1.FileName).Close()
                        Dim bin = package.GetAsByteArray
                        File.WriteAllBytes(saveFileDialog1.FileName, bin)
                        Me.Cursor = Cursors.Default

                        Process.Start(saveFileDialog1.FileName)
                    End If
                    Me.Cursor = Cursors.Default
                    dtExcel = Nothing
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub LoadPayments()
        Using clcon As New SqlCeConnection(_connectionString)
            Using clcmd As New SqlCeCommand("SELECT TranDate, ReceiptNo, Description, Amount, Remarks, Id from PaymentRegister where AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Deleted = 0 Order By Id Desc", clcon)
                With clcmd
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", _clientId2)
                    .Parameters.AddWithValue("@From", _fromDate.Date)
                    .Parameters.AddWithValue("@To", _toDate)
                End With
                Using clsda As New SqlCeDataAdapter(clcmd)
                    _paymentTable = New DataTable
                    clsda.Fill(_paymentTable)
                End Using
            End Using
        End Using
        ' An empty result hides the grid and export link and shows the placeholder image instead.
        If _paymentTable.Rows.Count <= 0 Then
            NoPaymentHistoryImage.Visible = True
            PaymentHistoryGrid.Visible = False
            ExportPayHistoryLink.Visible = False
        Else
            NoPaymentHistoryImage.Visible = False
            PaymentHistoryGrid.Visible = True
            ExportPayHistoryLink.Visible = True
        End If
        ' Grid columns are addressed by index in the SELECT order: 3 is Amount, formatted with
        ' en-IN digit grouping. Column 5 is Id; it is hidden but still read by ShowPaymentMenu.
        PaymentHistoryGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        PaymentHistoryGrid.RowTemplate.Height = 35
        PaymentHistoryGrid.DataSource = _paymentTable
        PaymentHistoryGrid.Columns(5).Visible = False
    End Sub

    ''' <summary>
    ''' Clears the selection binding leaves on the first row, so no row looks chosen until the user
    ''' clicks one.
    ''' </summary>
    Private Sub ClearPaymentSelection(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles PaymentHistoryGrid.DataBindingComplete
        PaymentHistoryGrid.ClearSelection()
    End Sub
    ''' <summary>
    ''' Header clicks (RowIndex -1) do nothing. The menu point is the screen mouse position minus
    ''' the form's location and fixed offsets. The row's Id from cell 5 is kept in _imagePath for
    ''' PrintReceiptMenuItem.
    ''' </summary>
    Private Sub ShowPaymentMenu(sender As Object, e As DataGridViewCellEventArgs) Handles PaymentHistoryGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim i As Integer
            Dim mp As Point
            i = MousePosition.X - Me.Location.X - 5
            Dim j As Integer
            j = MousePosition.Y - Me.Location.Y - 23
            mp = New Point(i, j)
            ReceiptContextMenu.Show(Me, mp)
            _imagePath = PaymentHistoryGrid.Rows(e.RowIndex).Cells(5).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' No receipt is staged while PaymentForm is open.
    ''' </summary>
    Private Sub OnPrintPaymentClick(sender As Object, e As EventArgs) Handles PrintReceiptMenuItem.Click
        If My.Forms.PaymentForm.Visible Then

        Else
            SavePaymentReceipt(_imagePath)
        End If
    End Sub
    ''' <summary>
    ''' Gathers the company header and one PaymentRegister row by Id. It then rewrites
    ''' TmpPaymentReceipt to hold just that receipt and opens the print preview as a "Payment
    ''' Receipt".
    ''' </summary>
    Private Sub SavePaymentReceipt(lrcno As String)
        Dim rpAd As DateTime
        Dim rpAm As Decimal
        Dim rpAmWords As String = String.Empty
        Dim rpCn As String = String.Empty
        Dim rpNm As String = String.Empty
        Dim rpAdrs As String = String.Empty
        Dim rpRcNo As String = String.Empty
        Dim rpDsc As String = String.Empty
        Dim rpRk As String = String.Empty

        ' The shared _connection is opened here; the success path and the main error paths close
        ' it again.
        _connection.Open()
        ' Getting company info
        Dim clqry As String
        clqry = "Select GSTCompanyName as CompanyName, GSTAddress as Address from HeaderPrintSetup"
        Dim clcmd As SqlCeCommand
        clcmd = New SqlCeCommand(clqry, _connection)
        Dim clrdr As SqlCeDataReader
        clrdr = clcmd.ExecuteReader
        ' Only the first HeaderPrintSetup row is used. Null columns leave empty strings.
        If clrdr.Read Then
            If clrdr("CompanyName") IsNot DBNull.Value Then
                rpCn = clrdr("CompanyName").ToString
            End If
            If clrdr("Address") IsNot DBNull.Value Then
                rpAdrs = clrdr("Address").ToString
            End If
        End If
        clrdr.Close()

        clqry = "Select FullName, TranDate, ReceiptNo, Description, Amount, Remarks from PaymentRegister where Id = @Id"
        clcmd = New SqlCeCommand(clqry, _connection)
        clcmd.Parameters.AddWithValue("Id", lrcno)
        clrdr = clcmd.ExecuteReader
        ' When no row matches the Id, the strings stay empty, rpAm stays 0 and rpAd keeps the
        ' default DateTime.
        If clrdr.Read Then
            If clrdr("TranDate") IsNot DBNull.Value Then
                rpAd = clrdr("TranDate")
            End If

            If clrdr("FullName") IsNot DBNull.Value Then
                rpNm = clrdr("FullName").ToString
            End If
            If clrdr("ReceiptNo") IsNot DBNull.Value Then
                rpRcNo = clrdr("ReceiptNo").ToString
            End If
            If clrdr("Description") IsNot DBNull.Value Then
                rpDsc = clrdr("Description").ToString
            End If
            If clrdr("Amount") IsNot DBNull.Value Then
                rpAm = clrdr("Amount")
            Else
                rpAm = 0
            End If
            If clrdr("Remarks") IsNot DBNull.Value Then
                rpRk = clrdr("Remarks").ToString
            End If
        End If
        clrdr.Close()
        ' here converting number to words
        If rpAm = CInt(rpAm) Then
            rpAmWords = AppUtilities.ConvertAmountToWords(CInt(rpAm))
        Else
            rpAmWords = AppUtilities.ConvertAmountToWords(rpAm)
        End If
        Dim cltran As SqlCeTransaction
        ' The delete and the insert share one transaction, so TmpPaymentReceipt either ends with
        ' only this receipt's row or is left as it was after a rollback.
        cltran = _connection.BeginTransaction
        Dim clqrymst As String = String.Empty
        clqrymst += "Delete from TmpPaymentReceipt"
        Using cltransaction1 As New SqlCeCommand
            cltransaction1.Transaction = cltran
            cltransaction1.Connection = _connection
            cltransaction1.CommandType = CommandType.Text
            cltransaction1.CommandText = clqrymst
            Try
                cltransaction1.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    cltran.Rollback()
                    clrdr.Dispose()
                    clcmd.Dispose()
                    cltran.Dispose()
                Catch ex2 As Exception
                    clrdr.Dispose()
                    clcmd.Dispose()
                    cltran.Dispose()
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Dash Pay Rec 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                clrdr.Dispose()
                clcmd.Dispose()
                cltran.Dispose()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Dash Pay Rec 1 RB")
                Exit Sub
            End Try
        End Using
        ' The staged row copies the header and payment fields gathered above, plus the amount in
        ' words.
        clqrymst = "INSERT INTO TmpPaymentReceipt (CompanyName, Address, ReceiptNo, TranDate, AmtWords, Amount, Description, PaymentDetails, FullName) "
        clqrymst += "VALUES (@CompanyName, @Address, @ReceiptNo, @TranDate, @AmtWords, @Amount, @Description, @PaymentDetails, @FullName)"
        Using cltransaction2 As New SqlCeCommand()
            cltransaction2.Transaction = cltran
            cltransaction2.Connection = _connection
            cltransaction2.CommandType = CommandType.Text
            cltransaction2.CommandText = clqrymst
            With cltransaction2
                .Parameters.AddWithValue("@CompanyName", rpCn)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = rpAd
                .Parameters.AddWithValue("@Address", rpAdrs)
                .Parameters.AddWithValue("@ReceiptNo", rpRcNo)
                .Parameters.AddWithValue("@AmtWords", rpAmWords)
                .Parameters.AddWithValue("@Amount", rpAm)
                .Parameters.AddWithValue("@Description", rpRk)
                .Parameters.AddWithValue("@PaymentDetails", rpDsc)
                .Parameters.AddWithValue("@FullName", rpNm)
            End With
            Try
                cltransaction2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    cltran.Rollback()
                    clrdr.Dispose()
                    clcmd.Dispose()
                    cltran.Dispose()
                Catch ex2 As Exception
                    clrdr.Dispose()
                    clcmd.Dispose()
                    cltran.Dispose()
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Dash Pay Rec 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                clrdr.Dispose()
                clcmd.Dispose()
                cltran.Dispose()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Payment Save Print Receipt 2")
                Exit Sub
            End Try
        End Using
        ' CommitMode.Immediate flushes the commit to the database file before the preview form is
        ' shown.
        cltran.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        clrdr.Dispose()
        clcmd.Dispose()
        cltran.Dispose()
        ' The payment Id is handed over through DashboardForm.DocumentNumber. The preview's
        ' _recordId is cleared and its type set before Show. If the preview is already visible, it
        ' is not reopened, even though the table was rewritten.
        My.Forms.DashboardForm.DocumentNumber = _imagePath
        Me.Cursor = Cursors.WaitCursor
        If My.Forms.PrintPreviewForm.Visible Then

        Else
            My.Forms.PrintPreviewForm._recordId = String.Empty
            My.Forms.PrintPreviewForm._documentType = "Payment Receipt"
            My.Forms.PrintPreviewForm.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads every CityName into the city box's suggestion list. The adapter runs on the shared
    ''' _connection.
    ''' </summary>
    Private Sub LoadCityAutoComplete()
        Dim clcmd As New SqlCeCommand("SELECT CityName FROM CityMaster", _connection)
        Dim dt As New DataTable
        Dim clsda As New SqlCeDataAdapter(clcmd)
        Dim ArrCol As New AutoCompleteStringCollection
        clsda.Fill(dt)
        For i As Integer = 0 To dt.Rows.Count - 1
            ArrCol.Add(dt.Rows(i)("CityName").ToString)
        Next
        CityTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource
        CityTextBox.AutoCompleteCustomSource = ArrCol
        CityTextBox.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    Private Sub CleanNameOnLeave(sender As Object, e As EventArgs) Handles NameTextBox.Leave
        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
    End Sub
    ''' <summary>
    ''' Title-cases the city, then fills the state from BillingData.GetStateByCity. A blank city
    ''' leaves the state as it is.
    ''' </summary>
    Private Sub FillStateFromCity(sender As Object, e As EventArgs) Handles CityTextBox.Leave
        CityTextBox.Text = AppUtilities.ToTitleCase(Trim(CityTextBox.Text))
        If Trim(CityTextBox.Text) <> "" Then
            StateComboBox.Text = BillingData.GetStateByCity(Trim(CityTextBox.Text))
        End If
    End Sub
    Private Sub CleanStateOnLeave(sender As Object, e As EventArgs) Handles StateComboBox.Leave
        StateComboBox.Text = AppUtilities.ToTitleCase(Trim(StateComboBox.Text))
    End Sub
    ''' <summary>
    ''' Digits and control keys such as Backspace pass through; every other key is swallowed by
    ''' setting Handled.
    ''' </summary>
    Private Sub DigitsOnlyKeyPress(sender As Object, e As KeyPressEventArgs) Handles PinCodeTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub LowerCaseOnLeave(sender As Object, e As EventArgs) Handles EmailTextBox.Leave
        EmailTextBox.Text = Trim(EmailTextBox.Text).ToLower
    End Sub
    Private Sub DigitsOnlyInputKeyPress(sender As Object, e As KeyPressEventArgs) Handles ContactTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub UpperCaseOnLeave(sender As Object, e As EventArgs) Handles PanTextBox.Leave
        PanTextBox.Text = Trim(PanTextBox.Text).ToUpper
    End Sub
    Private Sub CleanTextAfterLeave(sender As Object, e As EventArgs) Handles DocumentTypeComboBox.Leave
        DocumentTypeComboBox.Text = AppUtilities.ToTitleCase(Trim(DocumentTypeComboBox.Text))
    End Sub
    Private Sub UpperCaseCodeOnLeave(sender As Object, e As EventArgs) Handles DocumentNumberTextBox.Leave
        DocumentNumberTextBox.Text = Trim(DocumentNumberTextBox.Text).ToUpper
    End Sub
    ''' <summary>
    ''' Allows digits, control keys and a single dot, with at most two digits after the dot. For
    ''' example, in "12.34" the dot is at index 2 and the length is 5; 5 - 2 = 3, so another digit
    ''' typed after the dot is rejected. Digits typed before the dot are still allowed.
    ''' </summary>
    Private Sub AllowDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles CreditLimitTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse CStr(e.KeyChar) = "." Then
        Else
            e.Handled = True
            Exit Sub
        End If
        ' A second dot is rejected when the text already contains one.
        If (CreditLimitTextBox.Text.Contains(".")) And (CStr(e.KeyChar) = ".") Then
            e.Handled = True
        End If
        ' Allow up to 2 numbers after the .
        If CreditLimitTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (CreditLimitTextBox.SelectionStart > CreditLimitTextBox.Text.IndexOf(".")) AndAlso (CreditLimitTextBox.Text.Length - CreditLimitTextBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Applies the same two-decimal rules as the credit limit box to the opening balance.
    ''' </summary>
    Private Sub AllowAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles OpeningBalanceBox.KeyPress
        If Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse CStr(e.KeyChar) = "." Then
        Else
            e.Handled = True
            Exit Sub
        End If
        If (OpeningBalanceBox.Text.Contains(".")) And (CStr(e.KeyChar) = ".") Then
            e.Handled = True
        End If
        ' Allow up to 2 numbers after the .
        If OpeningBalanceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (OpeningBalanceBox.SelectionStart > OpeningBalanceBox.Text.IndexOf(".")) AndAlso (OpeningBalanceBox.Text.Length - OpeningBalanceBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A document number can only be entered once a document type is present. Clearing the type
    ''' also clears the number.
    ''' </summary>
    Private Sub EnableCodeWhenNameFilled(sender As Object, e As EventArgs) Handles DocumentTypeComboBox.TextChanged
        If Trim(DocumentTypeComboBox.Text).Length > 0 Then
            DocumentNumberTextBox.Enabled = True
        Else
            DocumentNumberTextBox.Enabled = False
            DocumentNumberTextBox.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' On entering the tab, resets the shared range to the last 30 days and reloads. This also
    ''' changes the range used by LoadPayments and the export file name. When _suppressReload is
    ''' set, one entry is skipped and the flag is cleared.
    ''' </summary>
    Private Sub SetDefaultDateRange(sender As Object, e As EventArgs) Handles QuotationsTab.Enter
        If _suppressReload Then
            _suppressReload = False
        Else
            _fromDate = AppUtilities.AddDaysTo(Now, -30)
            _toDate = Now
            QuotationsFromPicker.Value = _fromDate
            QuotationsToPicker.Value = _toDate
            QuotationsGroup.Text = "Quotation History" & " (" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
            LoadQuotations()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same date-bound rule as LoadPayments, but this query has no Deleted filter.
    ''' </summary>
    Private Sub LoadQuotations()
        Using clcon As New SqlCeConnection(_connectionString)
            Using clcmd As New SqlCeCommand("SELECT QuotationType, QuotationNo, TranDate, SubTotalAmount, TotalAmount, CgstAmt, SgstAmt, IgstAmt, ValidTill, Id from QuotationRegister where AccountId = @AccountId and AccountType = @AccountType and TranDate >= @From and TranDate <= @To Order By Id Desc", clcon)
                With clcmd
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", _clientId2)
                    .Parameters.AddWithValue("@From", _fromDate.Date)
                    .Parameters.AddWithValue("@To", _toDate)
                End With
                Using clsda As New SqlCeDataAdapter(clcmd)
                    QuotationsTable = New DataTable
                    clsda.Fill(QuotationsTable)
                End Using
            End Using
        End Using
        If QuotationsTable.Rows.Count <= 0 Then
            NoQuotationsImage.Visible = True
            QuotationsGrid.Visible = False
            ExportQuotLink.Visible = False
        Else
            NoQuotationsImage.Visible = False
            QuotationsGrid.Visible = True
            ExportQuotLink.Visible = True
        End If
        ' These indices run one past the SELECT order: columns 4 to 8 get en-IN grouping, and
        ' column 10, hidden, is read as the quotation Id. Cell 0 is the row-number column that
        ' NumberQuotationRows fills.
        QuotationsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        QuotationsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        QuotationsGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        QuotationsGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        QuotationsGrid.Columns(8).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        QuotationsGrid.RowTemplate.Height = 35
        QuotationsGrid.DataSource = QuotationsTable
        QuotationsGrid.Columns(10).Visible = False
    End Sub

    Private Sub ClearQuotationSelection(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles QuotationsGrid.DataBindingComplete
        QuotationsGrid.ClearSelection()
    End Sub
    Private Sub NumberQuotationRows(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles QuotationsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Numbers are rewritten on every repaint, so they follow the displayed order after a
            ' sort.
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(QuotationsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then QuotationsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub ShowQuotationMenu(sender As Object, e As DataGridViewCellEventArgs) Handles QuotationsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim i As Integer
            Dim mp As Point
            i = MousePosition.X - Me.Location.X - 5
            Dim j As Integer
            j = MousePosition.Y - Me.Location.Y - 23
            mp = New Point(i, j)
            ' In PoS mode no menu is shown and _selectedQuotationId keeps its previous Id.
            If _salesMode = "PoS" Then

            Else
                QuotContextMenu.Show(Me, mp)
                ' The Id is read from cell 10, the hidden column.
                _selectedQuotationId = QuotationsGrid.Rows(e.RowIndex).Cells(10).Value.ToString
            End If
        End If
    End Sub
    ''' <summary>
    ''' The document type and the selected Id are passed through DashboardForm before the preview
    ''' opens. An already visible preview is not shown again.
    ''' </summary>
    Private Sub PrintQuotation(sender As Object, e As EventArgs) Handles QuotPrintMenuItem.Click
        My.Forms.DashboardForm.DocumentType = "QUOTATION"
        My.Forms.DashboardForm.DocumentNumber = _selectedQuotationId
        Me.Cursor = Cursors.WaitCursor
        If My.Forms.PrintPreviewForm2.Visible Then

        Else
            My.Forms.PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Nothing happens while QuotationForm is already open. Otherwise, CallerForm tells it the
    ''' request came from the client quotation list.
    ''' </summary>
    Private Sub OpenSelectedQuotation(sender As Object, e As EventArgs) Handles QuotViewMenuItem.Click
        If My.Forms.QuotationForm.Visible Then

        Else
            My.Forms.DashboardForm.DocumentNumber = _selectedQuotationId
            My.Forms.DashboardForm.CallerForm = "Client Quotation"
            My.Forms.QuotationForm.Show(Me)
        End If
    End Sub
    ''' <summary>
    ''' Takes the picker values as they are, including their time parts, and reloads with them; only
    ''' the From bound is later cut to midnight.
    ''' </summary>
    Private Sub ReloadQuotationsByDate(sender As Object, e As EventArgs) Handles QuotationSearchButton.Click
        _fromDate = QuotationsFromPicker.Value
        _toDate = QuotationsToPicker.Value
        QuotationsGroup.Text = "Quotation History" & " (" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadQuotations()
    End Sub

End Class
