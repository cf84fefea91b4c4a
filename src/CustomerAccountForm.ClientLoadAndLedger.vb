' Shows one client's record and account ledger on the customer account form. LoadClient reads the
' ClientRegister row into the controls and into the fields _clientId, _clientName, _address,
' _mobileNo and _openingBalance, then calls RefreshBalance for the current balance. The Accounts
' tab sets a date range and calls LoadAccountHistory, which hands that range to a background
' worker. BuildAccountLedger fills _accountLedgerTable on the worker, ShowLedgerGrid binds it when
' the worker completes, and ColorBalanceCells and ExportLedgerToExcel read the same table. Both
' history tabs share the _fromDate and _toDate fields and the one-shot _suppressReload flag.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO

Partial Public Class CustomerAccountForm
    Inherits Form

    ''' <summary>
    ''' Holds the client's mobile number from the last LoadClient call; it stays unchanged when that
    ''' column is null.
    ''' </summary>
    Friend _mobileNo As String

    ''' <summary>
    ''' Uses the form's shared _connection for the read and closes it in the Finally block. Each
    ''' column is copied only when it is not DBNull, so a null column leaves the control as it was.
    ''' A deleted client closes the form before anything else is loaded.
    ''' </summary>
    Private Sub LoadClient(ByVal clid As String)
        _connection.Open()
        Dim sql As String = "Select * from ClientRegister where ClientId = @ClientId"
        Dim cmdSel As New SqlCeCommand(sql, _connection)
        cmdSel.Parameters.AddWithValue("ClientId", clid)
        Dim dr As SqlCeDataReader = Nothing
        Try
        dr = cmdSel.ExecuteReader()
        ' If no row matches, no control is touched, but the balance is still refreshed at the end.
        If dr.Read Then
            MemberIdLabel.Text = clid
            If Not dr("Id") Is DBNull.Value Then
                _clientId = dr("Id").ToString
            End If
            If Not dr("FullName") Is DBNull.Value Then
                NameTextBox.Text = dr("FullName")
                _clientName = dr("FullName")
            End If
            If Not dr("Status") Is DBNull.Value Then
                AccountStatusLabel.Text = dr("Status").ToString
                ' The comparison is exact and case-sensitive, so any status other than "ACTIVE"
                ' shows red and marks the account as disabled.
                If AccountStatusLabel.Text = "ACTIVE" Then
                    AccountStatusLabel.ForeColor = Color.Green
                    DisableButton.Text = "Disable A/c"
                    IsAccountDisabled = False
                Else
                    AccountStatusLabel.ForeColor = Color.Red
                    DisableButton.Text = "Enable A/c"
                    IsAccountDisabled = True
                End If
            End If
            If Not dr("Address") Is DBNull.Value Then
                _address = dr("Address").ToString
                AddressTextBox.Text = dr("Address").ToString
            End If
            If Not dr("City") Is DBNull.Value Then
                CityTextBox.Text = dr("City").ToString
            End If
            If Not dr("State") Is DBNull.Value Then
                StateComboBox.Text = dr("State").ToString
            End If
            If Not dr("Country") Is DBNull.Value Then
                CountryTextBox.Text = dr("Country")
            End If
            If Not dr("PinCode") Is DBNull.Value Then
                PincodeTextBox.Text = dr("PinCode").ToString
            End If
            If Not dr("EmailId") Is DBNull.Value Then
                EmailTextBox.Text = dr("EmailId")
            End If
            If Not dr("MobileNo") Is DBNull.Value Then
                _mobileNo = dr("MobileNo").ToString
                ContactTextBox.Text = dr("MobileNo")
            End If
            If Not dr("Phone") Is DBNull.Value Then
                PhoneBox.Text = dr("Phone")
            End If
            If Not dr("PAN") Is DBNull.Value Then
                PanTextBox.Text = dr("PAN")
            End If
            If Not dr("GSTIN") Is DBNull.Value Then
                GstinTextBox.Text = dr("GSTIN").ToString
            End If
            If Not dr("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = dr("Remarks").ToString
            End If
            If Not dr("GSTType") Is DBNull.Value Then
                GstTypeComboBox.SelectedItem = dr("GSTType").ToString
            End If

            If Not dr("GSTVerified") Is DBNull.Value Then
                If CBool(dr("GSTVerified")) = True Then
                    GstVerifiedImage.Visible = True
                Else
                    GstVerifiedImage.Visible = False
                End If
            End If

            ' The price category is read only when the dashboard has price categories turned on.
            ' Val turns the stored value into the combo index, and a null value selects the first
            ' entry.
            If My.Forms.DashboardForm.UsePriceCategory Then
                If Not dr("PriceCategory") Is DBNull.Value Then
                    PriceCategoryComboBox.SelectedIndex = Val(dr("PriceCategory"))
                Else
                    PriceCategoryComboBox.SelectedIndex = 0
                End If
            End If

            If Not dr("DocumentNo") Is DBNull.Value Then
                DocumentNumberTextBox.Text = dr("DocumentNo")
            End If
            If Not dr("DocumentType") Is DBNull.Value Then
                DocumentTypeComboBox.Text = dr("DocumentType")
            End If

            If Not dr("DocIssueDate") Is DBNull.Value Then
                DobCheckBox.Checked = True
                DobPicker.Enabled = True
                DobPicker.Value = dr("DocIssueDate")
            End If

            If Not dr("AnnivDate") Is DBNull.Value Then
                AnniversaryCheckBox.Checked = True
                AnniversaryCheckBox.Enabled = True
                AnniversaryPicker.Value = dr("AnnivDate")
            End If

            If Not dr("DoB") Is DBNull.Value Then
                DobCheckBox.Checked = True
                DobCheckBox.Enabled = True
                DobPicker.Value = dr("DoB")
            End If

            ' A null CreditAllowed value is treated the same as allowed.
            If Not dr("CreditAllowed") Is DBNull.Value Then
                If CBool(dr("CreditAllowed")) = True Then
                    CreditYesRadioButton.Checked = True
                Else
                    CreditNoRadioButton.Checked = True
                End If
            Else
                CreditYesRadioButton.Checked = True
            End If

            If Not dr("CreditLimit") Is DBNull.Value Then
                CreditLimitTextBox.Text = dr("CreditLimit").ToString
            End If
            ' The box shows the amount formatted by AppUtilities.FormatAmount, while
            ' _openingBalance keeps the raw value, or zero when the column is null.
            If Not dr("OpeningBalance") Is DBNull.Value Then
                OpeningBalanceBox.Text = AppUtilities.FormatAmount(CDec(dr("OpeningBalance").ToString))
                _openingBalance = dr("OpeningBalance")
            Else
                _openingBalance = 0
            End If

            ' Only "Dr" and "Cr" set a radio button. Any other value leaves both radio buttons as
            ' they were.
            If Not dr("OpBalType") Is DBNull.Value Then
                If dr("OpBalType").ToString = "Dr" Then
                    DebitRadio.Checked = True
                End If
                If dr("OpBalType").ToString = "Cr" Then
                    CreditRadio.Checked = True
                End If
            End If

            ' A deleted client closes the reader and the connection here and then closes the form.
            ' The code that follows, the picture load and RefreshBalance, is skipped.
            If Not dr("Deleted") Is DBNull.Value Then
                If CBool(dr("Deleted")) = True Then
                    dr.Close()
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' If the stored picture can't be decoded, the default profile icon is shown centred
            ' instead. A picture that decodes is wrapped in a new Bitmap, stretched over the
            ' profile box, and the camera feed is stopped and waited on.
            If Not dr("ProfilePic") Is DBNull.Value Then
                Try
                    Dim Bytes() As Byte = DirectCast(dr("ProfilePic"), Byte())
                    If Not Bytes Is Nothing Then
                        Using ms As New MemoryStream(Bytes, 0, Bytes.Length)
                            ms.Write(Bytes, 0, Bytes.Length)
                            Dim lv = New Bitmap(Image.FromStream(ms, True))
                            ProfileImage.BackgroundImage = lv
                            ProfileImage.BackgroundImageLayout = ImageLayout.Stretch

                            ProfileImage.Visible = True
                            CameraFeedPlayer.SignalToStop()
                            CameraFeedPlayer.WaitForStop()
                        End Using
                    End If
                Catch ex As Exception
                    ProfileImage.BackgroundImage = ImageResources.IconProfile
                    ProfileImage.BackgroundImageLayout = ImageLayout.Center
                End Try
            Else
                ProfileImage.BackgroundImage = ImageResources.IconProfile
                ProfileImage.BackgroundImageLayout = ImageLayout.Center
            End If

        End If
        Finally
        If dr IsNot Nothing Then dr.Close()
        If _connection.State = ConnectionState.Open Then _connection.Close()
        End Try
        dr.Dispose()
        cmdSel.Dispose()

        ' Runs only after the reader and connection are released, because the balance is fetched
        ' separately through BillingData.
        RefreshBalance(clid)
    End Sub

    ''' <summary>
    ''' The balance comes from BillingData for the CLIENT account type and is shown with en-IN
    ''' grouping, so 123456.5 reads as "1,23,456.50". Only a negative balance turns red and enables
    ''' write-off. Zero counts as non-negative.
    ''' </summary>
    Public Sub RefreshBalance(ByVal clid As String)
        Dim balance As Decimal = BillingData.GetAccountBalance(clid, "CLIENT")
        AccountBalanceLabel.Text = Defaults.CurrencySymbol & " " & balance.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        If balance < 0 Then
            AccountBalanceLabel.ForeColor = Color.Red
            WriteOffButton.Enabled = True
        Else
            AccountBalanceLabel.ForeColor = Color.Green
            WriteOffButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When _suppressReload is set, one tab entry is skipped and the flag is cleared. Otherwise the
    ''' range resets to the last 30 days, ending now.
    ''' </summary>
    Private Sub ResetAccountPeriod(ByVal sender As Object, ByVal e As EventArgs) Handles AccountsTab.Enter

        If _suppressReload = True Then
            _suppressReload = False
            Exit Sub
        End If

        ' The end of the range is the current time, not the end of the day.
        _fromDate = AppUtilities.AddDaysTo(Now, -30)
        _toDate = Now

        AccountFromPicker.Value = _fromDate
        AccountToPicker.Value = _toDate
        AccountListGroupBox.Text = "Account History " & "(" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadAccountHistory()
    End Sub


    ''' <summary>
    ''' Takes the range from the pickers as they stand, including their time part.
    ''' BuildAccountLedger moves only the start to midnight.
    ''' </summary>
    Private Sub AccountPeriodChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AccountSearchButton.Click
        _fromDate = AccountFromPicker.Value
        _toDate = AccountToPicker.Value

        AccountListGroupBox.Text = "Account History " & "(" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadAccountHistory()
    End Sub

    ''' <summary>
    ''' The adjustment form is shown owned by this form, and only when it isn't already visible, so
    ''' a second click doesn't call Show again on an open form.
    ''' </summary>
    Private Sub OpenAccountAdjustment(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdjustmentsButton.Click
        If Not UserRights.IsAllowed("customer_account_adj", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If My.Forms.AccountAdjustmentForm.Visible = False Then
            My.Forms.AccountAdjustmentForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Gated on the customer_payment View right, like the adjustment button. The payment form opens
    ''' only if it isn't already visible.
    ''' </summary>
    Private Sub OpenCustomerPayment(ByVal sender As Object, ByVal e As EventArgs) Handles PaymentButton.Click
        If Not UserRights.IsAllowed("customer_payment", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If My.Forms.CustomerPaymentForm.Visible = False Then
            My.Forms.CustomerPaymentForm.Show(Me)
        End If
    End Sub


    ''' <summary>
    ''' Runs on the worker thread and touches no controls. It reads _clientId2, which must be set
    ''' before RunWorkerAsync and left alone until it completes, and takes the date range from the
    ''' worker argument. Rows are Credit positive and Debit negative.
    ''' </summary>
    Private Sub BuildAccountLedger(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles AccountLoadWorker.DoWork
        ' The argument is the two-element array built in LoadAccountHistory: index 0 is From and
        ' index 1 is To.
        Dim period() As Date = DirectCast(e.Argument, Date())
        ' The range starts at midnight of the From day, so that day's entries are listed and not
        ' folded into the opening row.
        Dim _fromDate As Date = period(0).Date, _toDate As Date = period(1)

        ' Uses its own connection for the row query. Ledger rows whose description is 'Opening
        ' Balance' are left out here because they are added into the opening row below. Rows are
        ' ordered by date, then Id, so the running balance follows entry order.
        Using sqlConnection1 As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand("SELECT TranDate, Description, CrAmt, DrAmt from AccountRegister WHERE AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Not Description = 'Opening Balance' Order BY TranDate ASC, Id ASC", sqlConnection1)
                With cmd
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", _clientId2)
                    .Parameters.AddWithValue("@From", _fromDate)
                    .Parameters.AddWithValue("@To", _toDate)
                End With
                Using sda As New SqlCeDataAdapter(cmd)
                    _accountLedgerTable = New System.Data.DataTable()
                    sda.Fill(_accountLedgerTable)
                End Using
            End Using
        End Using

        ' The Balance column is added after Fill, so it is the fifth column (index 4), after
        ' TranDate, Description, CrAmt and DrAmt. ShowLedgerGrid, ColorBalanceCells and the export
        ' rely on this order.
        _accountLedgerTable.Columns.Add("Balance", GetType(Decimal))
        Dim priorCredit As Decimal = 0, priorDebit As Decimal = 0
        Dim drr1 As SqlCeDataReader
        Dim cmdSel As SqlCeCommand

        ' The four totals below go through the form's _connection, which is opened here and closed
        ' after the last total.
        _connection.Open()

        ' Credits dated strictly before midnight of the From day. Sum returns NULL when no rows
        ' match, so the total stays zero.
        Dim sql As String = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate"
        cmdSel = New SqlCeCommand(sql, _connection)
        cmdSel.Parameters.AddWithValue("@AccountType", "CLIENT")
        cmdSel.Parameters.AddWithValue("@AccountId", _clientId2)
        cmdSel.Parameters.AddWithValue("@TranDate", _fromDate)
        drr1 = cmdSel.ExecuteReader()
        If drr1.Read Then
            If Not drr1("Expr1") Is DBNull.Value Then
                priorCredit = drr1("Expr1")
            End If
        End If
        drr1.Close()
        sql = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate"
        cmdSel = New SqlCeCommand(sql, _connection)
        cmdSel.Parameters.AddWithValue("@AccountType", "CLIENT")
        cmdSel.Parameters.AddWithValue("@AccountId", _clientId2)
        cmdSel.Parameters.AddWithValue("@TranDate", _fromDate)
        drr1 = cmdSel.ExecuteReader()
        If drr1.Read Then
            If Not drr1("Expr1") Is DBNull.Value Then
                priorDebit = drr1("Expr1")
            End If
        End If
        drr1.Close()

        Dim openingDebit As Decimal = 0
        ' 'Opening Balance' entries that fall inside the range are excluded from the row list
        ' above. They are totalled here and counted as part of the opening figure.
        sql = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Description = 'Opening Balance'"
        cmdSel = New SqlCeCommand(sql, _connection)
        cmdSel.Parameters.AddWithValue("@AccountType", "CLIENT")
        cmdSel.Parameters.AddWithValue("@AccountId", _clientId2)
        cmdSel.Parameters.AddWithValue("@From", _fromDate)
        cmdSel.Parameters.AddWithValue("@To", _toDate)
        drr1 = cmdSel.ExecuteReader()
        If drr1.Read Then
            If Not drr1("Expr1") Is DBNull.Value Then
                openingDebit = drr1("Expr1")
            End If
        End If
        drr1.Close()

        Dim openingCredit As Decimal = 0
        sql = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Description = 'Opening Balance'"
        cmdSel = New SqlCeCommand(sql, _connection)
        cmdSel.Parameters.AddWithValue("@AccountType", "CLIENT")
        cmdSel.Parameters.AddWithValue("@AccountId", _clientId2)
        cmdSel.Parameters.AddWithValue("@From", _fromDate)
        cmdSel.Parameters.AddWithValue("@To", _toDate)
        drr1 = cmdSel.ExecuteReader()
        If drr1.Read Then
            If Not drr1("Expr1") Is DBNull.Value Then
                openingCredit = drr1("Expr1")
            End If
        End If
        drr1.Close()

        _connection.Close()
        ' Opening figure is credits minus debits. For example, 1000 credit before the range, 1500
        ' debit before it, and no opening entry inside it give -500.
        priorCredit = priorCredit + openingCredit
        priorDebit = priorDebit + openingDebit
        Dim openingAmount As Decimal = priorCredit - priorDebit
        Try
            Dim nrow As DataRow

            nrow = _accountLedgerTable.NewRow()
            nrow(0) = _fromDate.Date
            nrow(1) = "Opening Balance"
            ' A negative opening figure goes in the Debit column as a positive amount: -500 shows
            ' 500 under DrAmt. Zero or more goes under CrAmt.
            If openingAmount < 0 Then
                nrow(2) = DBNull.Value
                nrow(3) = openingAmount * -1
            Else
                nrow(2) = openingAmount
                nrow(3) = DBNull.Value
            End If
            ' Inserted at index 0 so that it seeds the running balance loop below. If the insert
            ' throws, the error is swallowed and the ledger continues without an opening row.
            _accountLedgerTable.Rows.InsertAt(nrow, 0)
        Catch ex As Exception

        End Try

        ' Starts at zero and takes its first value from the opening row. A row with an empty CrAmt
        ' subtracts DrAmt, and a row with an empty DrAmt adds CrAmt. Opening -500, then a 200
        ' debit, then a 300 credit gives -500, -700, -400.
        Dim runningBalance As Decimal = 0
        Dim index As Integer = 0
        For Each row As System.Data.DataRow In _accountLedgerTable.Rows
            If row("CrAmt").ToString = "" Then
                runningBalance = runningBalance - CDec(row("DrAmt"))
                _accountLedgerTable.Rows(index)("Balance") = runningBalance
            End If

            ' Both checks run for every row, so the order of these two blocks doesn't change the
            ' result for rows that fill only one amount.
            If row("DrAmt").ToString = "" Then
                runningBalance = runningBalance + CDec(row("CrAmt").ToString)
                _accountLedgerTable.Rows(index)("Balance") = runningBalance
            End If
            index = index + 1
        Next
        index = 0

        ' The closing row mirrors the opening row. A negative balance goes under Debit as a
        ' positive amount, while the Balance column keeps the sign.
        If runningBalance < 0 Then
            _accountLedgerTable.Rows.Add(_toDate.Date, "Closing Balance", DBNull.Value, runningBalance * -1, runningBalance)
        Else
            _accountLedgerTable.Rows.Add(_toDate.Date, "Closing Balance", runningBalance, DBNull.Value, runningBalance)
        End If

    End Sub

    ''' <summary>
    ''' When _closeAfterLedgerLoad is set, the form is closed without binding the grid, and the flag
    ''' is cleared.
    ''' </summary>
    Private Sub ShowLedgerGrid(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles AccountLoadWorker.RunWorkerCompleted
        If _closeAfterLedgerLoad = True Then
            Me.Close()
            _closeAfterLedgerLoad = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' On a worker error the grid stays hidden, as LoadAccountHistory left it, and only the
        ' message is shown.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If _accountLedgerTable.Rows.Count <= 0 Then
            NoAccountsImage.Visible = True
            AccountsGrid.Visible = False
            ExportAccountHistoryLink.Visible = False
        Else
            NoAccountsImage.Visible = False
            AccountsGrid.Visible = True
            ExportAccountHistoryLink.Visible = True
        End If
        ' Columns 2 to 4 are Credit, Debit and Balance. en-IN gives them lakh-style digit
        ' grouping, which matches the balance label.
        AccountsGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        AccountsGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        AccountsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        AccountsGrid.RowTemplate.Height = 35
        AccountsGrid.DataSource = _accountLedgerTable
        AccountsGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' The range is copied into the worker argument here, so the build uses the range as it was at
    ''' this moment.
    ''' </summary>
    Public Sub LoadAccountHistory()
        ' RunWorkerAsync throws if the worker is still running. The user is told to retry instead,
        ' and _accountLedgerTable is not replaced mid-build.
        If AccountLoadWorker.IsBusy() Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            LoadingImage.Visible = True
            NoAccountsImage.Visible = False
            AccountsGrid.Visible = False
            ' BuildAccountLedger still reads _clientId2 directly, so it must already refer to the
            ' shown client.
            AccountLoadWorker.RunWorkerAsync(New Date() {_fromDate, _toDate})
        End If
    End Sub

    ''' <summary>
    ''' Looks the row up in the table's DefaultView, so the index follows the grid's sort order. Any
    ''' "symbol + space" prefix is removed before the number is parsed. Negative balances colour
    ''' cell 4 red, and zero or more colour it green.
    ''' </summary>
    Private Sub ColorBalanceCells(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles AccountsGrid.CellFormatting
        ' This guard skips header cells and any row index past the end of the table.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _accountLedgerTable.Rows.Count - 1 Then
            If CDec(_accountLedgerTable.DefaultView(e.RowIndex).Item("Balance").ToString.Replace(Defaults.CurrencySymbol & " ", "")) < 0 Then
                AccountsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
            Else
                AccountsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Green
            End If
        End If
    End Sub

    Private Sub ExportLedgerToExcel(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles ExportAccountHistoryLink.LinkClicked
        If _accountLedgerTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim result As DialogResult = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' The No button is the default, and only an explicit No cancels.
        If result <> DialogResult.No Then
        Else
            Exit Sub
        End If

        Try
            Using xls As New OfficeOpenXml.ExcelPackage
            Dim ws As OfficeOpenXml.ExcelWorksheet = xls.Workbook.Worksheets.Add("Accounts")

            With ws
                ' Exports the DefaultView, so the sheet follows the grid's current sort. The
                ' header row from the table's column names is then renamed below.
                .Cells("A1").LoadFromDataTable(_accountLedgerTable.DefaultView.ToTable, True)
                .Column(1).Style.Numberformat.Format = "dd-MMM-yy"
                .Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                ' Row 2 holds the first data row, which is the opening row when no sort has moved
                ' it.
                .Cells("B2").Style.Font.Bold = True
                .Cells("C2").Style.Font.Bold = True
                .Cells("D2").Style.Font.Bold = True
                .Cells("E2").Style.Font.Bold = True
                ' With the header in row 1, the last data row is Rows.Count + 1. For example, 5
                ' table rows fill rows 2 to 6, and row 6 is the closing row.
                .Cells("B" & _accountLedgerTable.Rows.Count + 1).Style.Font.Bold = True
                .Cells("C" & _accountLedgerTable.Rows.Count + 1).Style.Font.Bold = True
                .Cells("D" & _accountLedgerTable.Rows.Count + 1).Style.Font.Bold = True
                .Cells("E" & _accountLedgerTable.Rows.Count + 1).Style.Font.Bold = True
                .Column(1).Width = 15
                .Column(2).Width = 50
                .Column(3).Width = 20
                .Column(4).Width = 15
                .Column(5).Width = 15
                .Cells("A1").Value = "Date"
                .Cells("B1").Value = "Particulars"
                .Cells("C1").Value = "Credit"
                .Cells("D1").Value = "Debit"
                .Cells("E1").Value = "Balance"

                Dim range1 As OfficeOpenXml.ExcelRange = ws.Cells("A1:E1")
                With range1
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With

                Dim saveFileDialog1 As New SaveFileDialog
                ' Dashes become underscores, so the default file name looks like
                ' Client_Accounts_dd_MM_yyyy_to_dd_MM_yyyy, built from the picker values and not
                ' from the loaded range.
                Dim fromDate As String = Format(AccountFromPicker.Value, "dd-MM-yyyy").Replace("-", "_")
                Dim toDate As String = Format(AccountToPicker.Value, "dd-MM-yyyy").Replace("-", "_")
                saveFileDialog1.FileName = AppUtilities.SanitizeFileName(_clientName) & "_Accounts_" & fromDate & "_to_" & toDate
                saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFileDialog1.FilterIndex = 1


                If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file is created and closed first, then overwritten with the package
                    ' bytes, and opened through Process.Start with the program the system
                    ' associates with it.
                    IO.File.Create(saveFileDialog1.FileName).Close()
                    IO.File.WriteAllBytes(saveFileDialog1.FileName, xls.GetAsByteArray)
                    Me.Cursor = Cursors.Default
                    Process.Start(saveFileDialog1.FileName)
                End If
            End With
            End Using
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default

            ' Any failure, from building the sheet to writing or opening the file, ends here with
            ' the same generic message.
            MessageBox.Show("Something Wrong Happened!! Try Again." & Environment.NewLine & Environment.NewLine _
                                 & "Possible reasons :" & Environment.NewLine _
                                 & "1. Microsoft Office installation may be corrupt." & Environment.NewLine _
                                 & "2. Windows installation registry may be corrupt." & Environment.NewLine _
                                 & "3. Relevant dll files missing." & Environment.NewLine _
                                 & Environment.NewLine _
                                 & "If issue persists, you may contact technical support for assistance.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Mirrors ResetAccountPeriod for the payment tab. It shares _fromDate, _toDate and the
    ''' one-shot _suppressReload flag, so entering either tab resets the range both tabs use.
    ''' </summary>
    Private Sub ResetPaymentPeriod(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaymentHistoryTab.Enter

        If _suppressReload = True Then
            _suppressReload = False
            Exit Sub
        End If

        _fromDate = AppUtilities.AddDaysTo(Now, -30)
        _toDate = Now

        PaymentHistoryFromPicker.Value = _fromDate
        PaymentHistoryToPicker.Value = _toDate
        PaymentHistoryGroup.Text = "Payment History " & "(" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadPayments()
    End Sub


    ''' <summary>
    ''' Takes the payment range from its own pickers and overwrites the shared _fromDate and _toDate
    ''' that the account history also reads.
    ''' </summary>
    Private Sub PaymentPeriodChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PaymentHistorySearchButton.Click
        _fromDate = PaymentHistoryFromPicker.Value
        _toDate = PaymentHistoryToPicker.Value

        PaymentHistoryGroup.Text = "Payment History " & "(" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(_toDate, "dd-MM-yyyy") & ")"
        LoadPayments()

    End Sub
End Class
