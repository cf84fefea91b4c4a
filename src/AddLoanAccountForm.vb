' Lets a user register a loan account by validating the form, checking rights and name rules, then
' writing the master record plus optional opening-balance and processing-fee register rows in one
' SQL Server Compact transaction. Load fills both bank combo boxes and defaults the dates.
' KeyPress handlers restrict the amount boxes to numbers with at most two decimals.
' SaveButton_Click calls checkloanexisting before opening the shared connection itself, so the
' check's open and close must finish before the save's transaction begins. Ctrl+S and Escape route
' to save and close.
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Public Class AddLoanAccountForm

    ''' <summary>
    ''' Connection string is read once when the form instance is created and feeds the single
    ''' connection below.
    ''' </summary>
    Dim SqlceConString As String = BillingData.GetConnectionString()  ' Returns connection string to make connection of this application with Database file
    ''' <summary>
    ''' One connection shared by checkloanexisting and SaveButton_Click; it is opened only for the
    ''' duration of a check or a save and closed again on the paths shown.
    ''' </summary>
    Dim SqlceCon As New SqlCeConnection(SqlceConString)

    ''' <summary>
    ''' Both date pickers default to today with no time part, and both currency labels show the same
    ''' configured symbol before the bank lists are filled.
    ''' </summary>
    Private Sub AddLoanAccountForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        AccountNameTextBox.Focus()
        BalanceDatePicker.Value = Now.Date
        ProcessingFeeDatePicker.Value = Now.Date

        OpeningBalanceCurrencyLabel.Text = Defaults.CurrencySymbol
        ProcessingFeeCurrencyLabel.Text = Defaults.CurrencySymbol

        binddropdown()
    End Sub
    ''' <summary>
    ''' Copies column 0 of each "bank" lookup row into both combo boxes in the same order, so the
    ''' two lists always match; the lookup must return at least one row for SelectedIndex 0 to be in
    ''' range.
    ''' </summary>
    Private Sub binddropdown()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For icount As Integer = 0 To dt.Rows.Count - 1
            LoanReceivedInComboBox.Items.Add(dt.Rows(icount).Item(0).ToString)
            FeePaidFromComboBox.Items.Add(dt.Rows(icount).Item(0).ToString)
        Next
        LoanReceivedInComboBox.SelectedIndex = 0
        FeePaidFromComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Trims and title-cases the name when focus leaves; SaveButton_Click repeats this because
    ''' Ctrl+S can save without Leave firing.
    ''' </summary>
    Private Sub AccountNameTextBox_Leave(sender As Object, e As EventArgs) Handles AccountNameTextBox.Leave
        AccountNameTextBox.Text = AppUtilities.ToTitleCase(Trim(AccountNameTextBox.Text))
    End Sub
    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and a single dot, and limits the part after
    ''' the dot to two digits.
    ''' </summary>
    Private Sub OpeningBalanceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles OpeningBalanceTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar) <> "." Then
            e.Handled = True
        End If

        ' A second dot is rejected once the text already holds one, so "12.5" cannot become
        ' "12.5.".
        If OpeningBalanceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If OpeningBalanceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' dec counts the dot plus the digits after it: for "12.50" IndexOf is 2 and Length 5,
            ' so dec is 3 and the two decimal places are full.
            Dim dec As Integer = OpeningBalanceTextBox.Text.Length - OpeningBalanceTextBox.Text.IndexOf(".")
            ' Blocks only when the caret is after the dot and nothing is selected, so digits can
            ' still go before the dot, e.g. "12.50" to "312.50", or replace a selection.
            If dec = 3 AndAlso OpeningBalanceTextBox.SelectionStart > OpeningBalanceTextBox.Text.IndexOf(".") AndAlso OpeningBalanceTextBox.SelectionLength = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same two-decimal rules as the opening balance box.
    ''' </summary>
    Private Sub ProcessingFeeTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProcessingFeeTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar) <> "." Then
            e.Handled = True
        End If
        If ProcessingFeeTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ProcessingFeeTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            Dim dec As Integer = ProcessingFeeTextBox.Text.Length - ProcessingFeeTextBox.Text.IndexOf(".")
            If dec = 3 AndAlso ProcessingFeeTextBox.SelectionStart > ProcessingFeeTextBox.Text.IndexOf(".") AndAlso ProcessingFeeTextBox.SelectionLength = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same two-decimal rules; the rate is later stored as the trimmed text, not as a parsed
    ''' number.
    ''' </summary>
    Private Sub InterestRateTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles InterestRateTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar) <> "." Then
            e.Handled = True
        End If
        If InterestRateTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If InterestRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            Dim dec As Integer = InterestRateTextBox.Text.Length - InterestRateTextBox.Text.IndexOf(".")
            If dec = 3 AndAlso InterestRateTextBox.SelectionStart > InterestRateTextBox.Text.IndexOf(".") AndAlso InterestRateTextBox.SelectionLength = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Upper-cases the account number on leave; the save repeats it for the Ctrl+S path.
    ''' </summary>
    Private Sub AccountNoTextBox_Leave(sender As Object, e As EventArgs) Handles AccountNoTextBox.Leave
        AccountNoTextBox.Text = AccountNoTextBox.Text.ToUpper
    End Sub
    ''' <summary>
    ''' Whole numbers only: no dot is allowed for the tenure.
    ''' </summary>
    Private Sub TenureTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TenureTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        '0) is this version is 'Lite' then close this form
        If AccessControl.IsAdminMode = True Then
            ' The form is asked to close before the message appears, and nothing is written to the
            ' database on this path.
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '1. Check Operator Rights 
        If UserRights.IsAllowed("loan_account", "Add") = False Then
            ' Rights are checked before any validation, so a denied user sees no field error
            ' icons.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '2. Check Empty fields and Validate 
        If Trim(BankNameTextBox.Text) = "" OrElse Trim(AccountNameTextBox.Text) = "" Then
            ' Each empty field shows its own error icon; when both are empty the bank box gets
            ' focus because its Focus call runs last.
            If Trim(AccountNameTextBox.Text) = "" Then
                AccountNameErrorIcon.Visible = True
                AccountNameTextBox.Focus()
            Else
                AccountNameErrorIcon.Visible = False
            End If
            If Trim(BankNameTextBox.Text) = "" Then
                BankErrorIcon.Visible = True
                BankNameTextBox.Focus()
            Else
                BankErrorIcon.Visible = False
            End If
            ' The warning text appears only when confirmations are on; otherwise the error icons
            ' alone tell the user what is missing.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If
        ' All three icons are cleared once both required fields have text.
        BankErrorIcon.Visible = False
        AccountNameErrorIcon.Visible = False
        AccountNoErrorIcon.Visible = False

        ' Normalises the inputs again so the stored values match what Leave would produce, even
        ' when Leave never fired.
        AccountNoTextBox.Text = AccountNoTextBox.Text.ToUpper
        BankNameTextBox.Text = AppUtilities.ToTitleCase(Trim(BankNameTextBox.Text))
        AccountNameTextBox.Text = AppUtilities.ToTitleCase(Trim(AccountNameTextBox.Text))

        '3. Decleare variables to save loan values and set values of variables from form
        Dim s_acno As String = Trim(AccountNoTextBox.Text)
        Dim s_acname As String = Trim(AccountNameTextBox.Text)
        Dim s_bankname As String = Trim(BankNameTextBox.Text)
        ' Val reads the leading number, so "" gives 0 and "1500.75" gives 1500.75; the result is
        ' kept as text and parsed again by Val before use.
        Dim s_opbalance As String = Val(OpeningBalanceTextBox.Text)
        Dim s_desc As String = String.Empty

        ' Rate and tenure go to the database as trimmed text and may be empty.
        Dim s_rate As String = Trim(InterestRateTextBox.Text)
        Dim s_duration As String = Trim(TenureTextBox.Text)
        Dim s_fee As String = Val(ProcessingFeeTextBox.Text)

        Dim s_remark As String = String.Empty

        'Ask user Confirmation to save
        If My.Forms.DashboardForm.ConfirmActions = True Then
            ' The Yes/No prompt appears only when confirmations are on; answering No leaves the
            ' form open with its values.
            If MessageBox.Show(String.Format("Are you sure to save loan account '{0}' ?", s_acname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        '4. Check already existing loan account
        If checkloanexisting(s_acname) Then
            ' The duplicate test runs against LoanAcId, which the insert below fills with the
            ' account name, so the two agree.
            MessageBox.Show("Loan account name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AccountNameTextBox.Focus()
            Exit Sub
        End If

        '5. Check if this is reserved name for system
        If DatabaseChecks.IsValidAccountName(s_acname) = True Then
            ' A True result from IsValidAccountName is treated as a reserved name and stops the
            ' save.
            MessageBox.Show("This is reserved name and you are not allowed to use!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AccountNameTextBox.Focus()
            Exit Sub
        End If

        '6. Opening and Creating Table Qry   INSERT Value

        SqlceCon.Open()
        ' One transaction covers the master insert and up to two register inserts; since commit
        ' comes only at the end, a failure in any insert rolls back the master row as well.
        Dim trans As SqlCeTransaction
        trans = SqlceCon.BeginTransaction()

        Dim stqr As String = String.Empty

        'a] Add loan record
        stqr += "INSERT INTO LoanAccountMaster (LoanAcId, LoanAcName, LendingBank, LendingAcNo, InterestRate, Duration, Description, CreatedBy, CreatedOn) "
        stqr += "VALUES (@LoanAcId, @LoanAcName, @LendingBank, @LendingAcNo, @InterestRate, @Duration, @Description, @CreatedBy, @CreatedOn)"

        Using SqlceCommand As New SqlCeCommand()
            With SqlceCommand
                .Transaction = trans
                .Connection = SqlceCon
                .CommandType = CommandType.Text
                .CommandText = stqr
                ' LoanAcId and LoanAcName both receive the account name; every register row below
                ' links back by this same value.
                .Parameters.AddWithValue("@LoanAcId", s_acname)
                .Parameters.AddWithValue("@LoanAcName", s_acname)
                .Parameters.AddWithValue("@LendingBank", s_bankname)
                .Parameters.AddWithValue("@LendingAcNo", s_acno)
                .Parameters.AddWithValue("@InterestRate", s_rate)
                .Parameters.AddWithValue("@Duration", s_duration)
                .Parameters.AddWithValue("@Description", Trim(DescriptionTextBox.Text))
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                ' CreatedOn keeps the full current time, while the register TranDate values are
                ' date-only.
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    .ExecuteNonQuery()

                    .CommandText = "Select @@IDENTITY"
                    Dim stockid As Int32 = Convert.ToInt32(.ExecuteScalar)
                Catch ex As Exception
                    Try
                        ' If the rollback itself throws, the inner handler closes the connection,
                        ' logs only the rollback error and exits; otherwise the original error is
                        ' logged after closing.
                        trans.Rollback()
                    Catch ex1 As Exception
                        If SqlceCon.State = ConnectionState.Open Then SqlceCon.Close()
                        Call DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Add Loan 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If SqlceCon.State = ConnectionState.Open Then : SqlceCon.Close() : End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Add Loan 1")
                    Exit Sub
                End Try
            End With
        End Using

        'a.1] Add loan initial balance in case there is opening balance and enter it into transaction
        stqr = String.Empty
        ' A register row is written only for a positive amount; a blank or zero opening balance
        ' adds no row.
        If Val(s_opbalance) > 0.0 Then
            Dim s_stpaymode As String = String.Empty
            ' Maps the chosen item to a stored pay mode: "Card Payment" becomes "Card", and every
            ' other item, including bank names from the lookup, is stored unchanged.
            Select Case LoanReceivedInComboBox.SelectedItem
                Case "Cash"
                    s_stpaymode = "Cash"
                Case "Cheque"
                    s_stpaymode = "Cheque"
                Case "Card Payment"
                    s_stpaymode = "Card"
                Case "Mobile Wallet"
                    s_stpaymode = "Mobile Wallet"
                Case "Demand Draft"
                    s_stpaymode = "Demand Draft"
                Case "Bank Transfer"
                    s_stpaymode = "Bank Transfer"
                Case Else
                    s_stpaymode = LoanReceivedInComboBox.SelectedItem.ToString
            End Select

            stqr += "INSERT INTO LoanAcRegister (LoanAcId, LoanAcName, TranDate, TranType, PrincipalAmt, InterestAmt, TotalAmt, PayMode, CreatedBy, CreatedOn) "
            stqr += "VALUES (@LoanAcId, @LoanAcName, @TranDate, @TranType, @PrincipalAmt, @InterestAmt, @TotalAmt, @PayMode, @CreatedBy, @CreatedOn)"

            Using SqlceCommand As New SqlCeCommand()
                With SqlceCommand
                    .Transaction = trans
                    .Connection = SqlceCon
                    .CommandType = CommandType.Text
                    .CommandText = stqr
                    .Parameters.AddWithValue("@LoanAcId", s_acname)
                    .Parameters.AddWithValue("@LoanAcName", s_acname)
                    ' TranDate is the picker date with its time dropped, so entries sort by day.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = BalanceDatePicker.Value.Date
                    .Parameters.AddWithValue("@TranType", "Opening Balance")
                    ' The opening balance fills both PrincipalAmt and TotalAmt with zero interest,
                    ' e.g. 50000 gives 50000, 0, 50000.
                    .Parameters.AddWithValue("@PrincipalAmt", Val(s_opbalance))
                    .Parameters.AddWithValue("@InterestAmt", 0)
                    .Parameters.AddWithValue("@TotalAmt", Val(s_opbalance))
                    .Parameters.AddWithValue("@PayMode", s_stpaymode)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            If SqlceCon.State = ConnectionState.Open Then SqlceCon.Close()
                            Call DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Add Loan 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If SqlceCon.State = ConnectionState.Open Then : SqlceCon.Close() : End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Add Loan 2 Save")
                        Exit Sub
                    End Try
                End With
            End Using
        End If

        ' a.2] Add Processing fee paid in case there is
        stqr = String.Empty
        ' The fee row is written only when the parsed fee is above zero.
        If Val(s_fee) > 0.0 Then
            Dim s_ptpaymode As String = String.Empty
            ' Same pay-mode mapping as above, applied to the fee source.
            Select Case FeePaidFromComboBox.SelectedItem
                Case "Cash"
                    s_ptpaymode = "Cash"
                Case "Cheque"
                    s_ptpaymode = "Cheque"
                Case "Card Payment"
                    s_ptpaymode = "Card"
                Case "Mobile Wallet"
                    s_ptpaymode = "Mobile Wallet"
                Case "Demand Draft"
                    s_ptpaymode = "Demand Draft"
                Case "Bank Transfer"
                    s_ptpaymode = "Bank Transfer"
                Case Else
                    s_ptpaymode = FeePaidFromComboBox.SelectedItem.ToString
            End Select
            stqr += "INSERT INTO LoanAcRegister (LoanAcId, LoanAcName, TranDate, TranType, PrincipalAmt, InterestAmt, TotalAmt, PayMode, CreatedBy, CreatedOn) "
            stqr += "VALUES (@LoanAcId, @LoanAcName, @TranDate, @TranType, @PrincipalAmt, @InterestAmt, @TotalAmt, @PayMode, @CreatedBy, @CreatedOn)"

            Using SqlceCommand As New SqlCeCommand()
                With SqlceCommand
                    .Transaction = trans
                    .Connection = SqlceCon
                    .CommandType = CommandType.Text
                    .CommandText = stqr
                    .Parameters.AddWithValue("@LoanAcId", s_acname)
                    .Parameters.AddWithValue("@LoanAcName", s_acname)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = ProcessingFeeDatePicker.Value.Date
                    .Parameters.AddWithValue("@TranType", "Processing Fee")
                    ' The fee appears only in TotalAmt; principal and interest stay zero so the
                    ' fee does not add to the loan principal.
                    .Parameters.AddWithValue("@PrincipalAmt", 0)
                    .Parameters.AddWithValue("@InterestAmt", 0)
                    .Parameters.AddWithValue("@TotalAmt", Val(s_fee))
                    .Parameters.AddWithValue("@PayMode", s_ptpaymode)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            If SqlceCon.State = ConnectionState.Open Then SqlceCon.Close()
                            Call DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Add Loan 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If SqlceCon.State = ConnectionState.Open Then : SqlceCon.Close() : End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Add Loan 3 Save")
                        Exit Sub
                    End Try
                End With
            End Using
        End If
        ' Commits all inserts together; CommitMode.Immediate flushes the changes to the database
        ' file before returning.
        trans.Commit(CommitMode.Immediate)
        If SqlceCon.State = ConnectionState.Open Then : SqlceCon.Close() : End If

        ' DialogResult is set to OK before the success message and close, so a ShowDialog caller
        ' receives OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        MessageBox.Show(String.Format("Loan Account '{0}' Added Successfully !!", s_acname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True when any row has LoanAcId equal to the given name. It opens and closes the
    ''' shared connection itself, so it must run while that connection is closed, as it does before
    ''' the save opens it.
    ''' </summary>
    Public Function checkloanexisting(ByVal sacname As String) As Boolean ' Function to check loan account name already exist or not
        SqlceCon.Open()
        Dim qr As String = "Select LoanAcId from LoanAccountMaster where LoanAcId = @Name"
        Dim SqlceCmd = New SqlCeCommand(qr, SqlceCon)
        SqlceCmd.Parameters.AddWithValue("Name", sacname)
        Dim SqlceDr As SqlCeDataReader = SqlceCmd.ExecuteReader()
        ' Only whether a first row exists matters; the reader and connection are closed on both
        ' branches before returning.
        If SqlceDr.Read() Then
            SqlceDr.Close()
            SqlceCon.Close()
            Return True
        Else
            SqlceDr.Close()
            SqlceCon.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Escape closes the form. Ctrl+S, with Control as the only modifier, runs the full save path
    ''' through PerformClick, including the rights and field checks.
    ''' </summary>
    Private Sub AddLoanAccountForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

End Class
