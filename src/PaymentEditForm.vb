Imports System.Data.SqlServerCe

''' <summary>
''' Edits one PaymentRegister row chosen by DashboardForm.DocumentNumber. It also relies on
''' StaffAccountForm and StaffPaymentForm being set by the caller.
''' </summary>
Public Class PaymentEditForm
    '/// Declare form level connection string object ///
    Dim ConString As String = BillingData.GetConnectionString()

    '/// Declare connection object with connection string parameter ///
    Dim ConnSave As SqlCeConnection = New SqlCeConnection(ConString)

    '/// Declare form level transaction id to distinguish between different transactions ///
    Dim strtranid As String = String.Empty

    ''' <summary>
    ''' The date lock is applied before loadupdate, so a locked picker still shows the stored date
    ''' but cannot change it.
    ''' </summary>
    Private Sub frmtp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '/// Set the form icon ///
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        '/// Check global date lock security ///
        If UserRights.IsAllowed("global_date_lock", "View") = True Then

            '/// Disable back date entry ///
            DatePicker.Enabled = False

        End If

        '/// Call function to get payment modes ///
        loadmode()

        '/// Select the first payment mode ///
        PaymentModeComboBox.SelectedIndex = 0
        ' Replaces the designer's "Rs." with the configured symbol.
        CurrencyLabel.Text = Defaults.CurrencySymbol

        '/// Check if a transaction id was passed ///
        If My.Forms.DashboardForm.DocumentNumber <> String.Empty Then

            '/// Get transaction id ///
            strtranid = My.Forms.DashboardForm.DocumentNumber

            '/// Reset the passed transaction id ///
            My.Forms.DashboardForm.DocumentNumber = String.Empty

            '/// Call function to load data ///
            loadupdate()

        Else

            '/// Focus the parent form ///
            My.Forms.StaffPaymentForm.Focus()

            '/// Close the form ///
            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' Bank names from the lookup table follow the designer's "Cash" item, and the fixed modes come
    ''' last. Index 0 is therefore always "Cash".
    ''' </summary>
    Private Sub loadmode()
        '/// Get payment mode from database ///
        Dim dtpmode As DataTable = BillingData.LoadLookupTable("bank")

        '/// Loop through the data ///
        For i As Integer = 0 To dtpmode.Rows.Count - 1

            '/// Add database values in combobox items ///
            PaymentModeComboBox.Items.Add(dtpmode.Rows(i)(0).ToString())
        Next

        ' These texts are matched literally in btnsave_Click and cmbpaymode_SelectedIndexChanged,
        ' so they must stay in step with both.
        PaymentModeComboBox.Items.Add("Cheque")
        PaymentModeComboBox.Items.Add("Card Payment")
        PaymentModeComboBox.Items.Add("Mobile Wallet")
        PaymentModeComboBox.Items.Add("Demand Draft")
        PaymentModeComboBox.Items.Add("Bank Transfer")

    End Sub
    ''' <summary>
    ''' The mode is selected before the reference is filled because each mode change clears
    ''' TranIdTextBox. Reversing that order would blank the stored reference. If no row matches the
    ''' Id, the fields keep their defaults.
    ''' </summary>
    Private Sub loadupdate()

        '/// Open database connection ///
        ConnSave.Open()

        '/// Declare query string with parameter ///
        Dim stredit As String = "Select * from PaymentRegister WHERE Id = @Id"

        '/// Declare command object with query string and connection object parameter ///
        Dim ceditcmd As SqlCeCommand = New SqlCeCommand(stredit, ConnSave)

        '/// Define query parameter with its value ///
        ceditcmd.Parameters.AddWithValue("Id", strtranid)

        '/// Declare data reader to read sql command data ///
        Dim drgetedit As SqlCeDataReader = ceditcmd.ExecuteReader()

        '/// Execute code if sql command reads data from table row ///
        If (drgetedit.Read()) Then

            '/// Check if data reader cell is empty ///
            If Not drgetedit("TranDate") Is System.DBNull.Value Then

                '/// Define value of datepicker object from data reader value ///
                DatePicker.Value = CDate(drgetedit("TranDate"))

            End If

            '/// Check if data reader cell is empty ///
            If Not drgetedit("Amount") Is System.DBNull.Value Then

                '/// Define value of textbox object from data reader value ///
                AmountTextBox.Text = AppUtilities.FormatAmount(CDec(drgetedit("Amount").ToString))

            End If


            '/// Check if data reader cell is empty ///
            If Not drgetedit("PaymentMode") Is System.DBNull.Value Then

                '/// Define value of combobox object from data reader value ///
                Dim strmode As String = drgetedit("PaymentMode").ToString
                If strmode = "Card" Then strmode = "Card Payment"
                PaymentModeComboBox.SelectedItem = strmode

            End If


            '/// Check if data reader cell is empty ///
            If Not drgetedit("PaymentRef") Is System.DBNull.Value Then

                '/// Define value of textbox object from data reader value ///
                TranIdTextBox.Text = drgetedit("PaymentRef").ToString

            End If


            '/// Check if data reader cell is empty ///
            If Not drgetedit("Remarks") Is System.DBNull.Value Then

                '/// Define value of textbox object from data reader value ///
                RemarksTextBox.Text = drgetedit("Remarks").ToString

            End If

            '/// Check if data reader cell is empty ///
            If Not drgetedit("IsAdvance") Is System.DBNull.Value AndAlso CBool(drgetedit("IsAdvance")) = True Then

                '/// Define value of checkbox object from data reader value ///
                AdvanceCheckBox.Checked = True

            End If

        End If

        '/// Close the database object ///
        drgetedit.Close()

        '/// Close database connection ///
        ConnSave.Close()

    End Sub


    ''' <summary>
    ''' The checks run in a fixed order: disabled account, rights, empty amount, then confirmation.
    ''' Nothing is written until all of them pass.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles UpdateButton.Click

        '/// Check if account is disabled ///
        If My.Forms.StaffAccountForm.AccountDisabled = True Then

            '/// Display msg for user alert ///
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            '/// Flow control ///
            Exit Sub

        End If

        '/// Check if user is authorized ///
        If UserRights.IsAllowed("staff_payment", "Update") = False Then

            '/// Diplay msg for user alert ///
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            '/// Flow control ///
            Exit Sub

        End If

        '/// Check if textbox is empty ///
        If Trim(AmountTextBox.Text) = "" Then

            '/// Display error provider object ///
            AmountErrorIcon.Visible = True

            '/// Check if user confirmation is true ///
            If My.Forms.DashboardForm.ConfirmActions Then

                '/// Display msg for user alert ///
                MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If

            '/// Focus the object ///
            AmountTextBox.Focus()

            '/// Flow control ///
            Exit Sub

        Else

            '/// Turn off object visibility ///
            AmountErrorIcon.Visible = False

        End If

        '/// Check if user confirmation is true ///
        If My.Forms.DashboardForm.ConfirmActions Then

            '/// Get user confirmation before updating ///
            Dim msg As DialogResult = MessageBox.Show("Are you sure to update payment for staff '" + My.Forms.StaffAccountForm.StaffName + "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Leaving here happens before the connection is opened, so nothing needs closing.
            If (msg = DialogResult.No) Then
                Exit Sub
            End If

        End If


        ' Values are read into locals after confirmation, so the message box cannot see half-built
        ' values.
        Dim strreceiptNo As String = Trim(TranIdTextBox.Text)
        Dim txtdescription As String = String.Empty
        Dim txtremark As String = Trim(RemarksTextBox.Text)
        Dim strpaidAmt As String = Trim(AmountTextBox.Text)
        Dim txtuseacc As String = String.Empty
        Dim blIsAdvance As Boolean = False

        If AdvanceCheckBox.Checked Then
            blIsAdvance = True
        End If

        '/// Switch through payment modes ///
        Select Case PaymentModeComboBox.SelectedItem

            ' These Case strings must match the items from the designer ("Cash") and from
            ' loadmode. Any other text falls through to Case Else as a bank.
            Case "Cash"
                txtdescription = "Cash Payment"
                txtuseacc = "Cash"
            Case "Cheque"
                txtuseacc = "Cheque"
                txtdescription = "Cheque Payment"
                If Trim(TranIdTextBox.Text) <> "" Then
                    ' For example, Cheque with reference 123456 gives "Cheque Payment (Cheque No.
                    ' : 123456)". An empty reference leaves just "Cheque Payment".
                    txtdescription = txtdescription + " (Cheque No. : " + strreceiptNo + ")"
                End If

            Case "Card Payment"
                txtuseacc = "Card"
                txtdescription = "Card Payment"
                If Trim(TranIdTextBox.Text) <> "" Then
                    txtdescription = txtdescription + " (Ending with " + strreceiptNo + ")"
                End If
            Case "Mobile Wallet"
                txtuseacc = "Mobile Wallet"
                txtdescription = "Mobile Wallet Payment"
                If Trim(TranIdTextBox.Text) <> "" Then
                    txtdescription = txtdescription + " (Txn. ID : " + strreceiptNo + ")"
                End If
            Case "Demand Draft"
                txtuseacc = "Demand Draft"
                txtdescription = "Demand Draft Payment"
                If Trim(TranIdTextBox.Text) <> "" Then
                    txtdescription = txtdescription + " (DD No. : " + strreceiptNo + ")"
                End If
            Case "Bank Transfer"
                txtuseacc = "Bank Transfer"
                txtdescription = "Bank Transfer Payment"
                If Trim(TranIdTextBox.Text) <> "" Then
                    txtdescription = txtdescription + " (Txn. ID : " + strreceiptNo + ")"
                End If

            Case Else
                ' For a bank picked from the lookup list, the bank name itself is saved as the
                ' payment mode.
                txtuseacc = PaymentModeComboBox.SelectedItem.ToString()
                txtdescription = "Bank Payment"
                If Trim(TranIdTextBox.Text) <> "" Then
                    txtdescription = txtdescription + " (Txn. ID : " + strreceiptNo + ")"
                End If

        End Select

        '/// Open database connection ///
        ConnSave.Open()

        '/// Create transaction control object ///
        Dim tran As SqlCeTransaction = ConnSave.BeginTransaction

        '/// Declare a query string ///
        Dim strsql As String = String.Empty

        '/// Our first query will update data in Payment table ///
        strsql = ""

        strsql = strsql & "UPDATE PaymentRegister SET TranDate = @TranDate, PaymentMode = @PaymentMode, PaymentRef = @PaymentRef, Description = @Description, Amount = @Amount, "
        strsql = strsql & "Remarks = @Remarks, IsAdvance = @IsAdvance, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"


        '/// Create command object and execute it within transaction ///
        Using command As SqlCeCommand = New SqlCeCommand()
            command.Transaction = tran
            command.Connection = ConnSave
            command.CommandType = CommandType.Text
            command.CommandText = strsql
            With command
                .Parameters.AddWithValue("@Id", strtranid)
                ' Only the date part is stored, so entries on the same day compare equal.
                ' UpdatedOn below keeps the full time.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@PaymentMode", txtuseacc)
                .Parameters.AddWithValue("@PaymentRef", strreceiptNo)
                ' The same description text goes to both PaymentRegister and AccountRegister, so
                ' the two screens show the same wording.
                .Parameters.AddWithValue("@Description", txtdescription)
                .Parameters.AddWithValue("@IsAdvance", blIsAdvance)
                ' The amount is sent as the entered string. txtamt_KeyPress limits typed input to
                ' digits and one dot with at most two decimals.
                .Parameters.AddWithValue("@Amount", strpaidAmt)
                .Parameters.AddWithValue("@Remarks", txtremark)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                ' UpdatedBy and UpdatedOn are filled through the @CreatedBy and @CreatedOn
                ' parameters, so the SQL names and the parameter names must stay paired.
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    command.ExecuteNonQuery()
                Catch exx As Exception
                    Try
                        ' Rollback discards the first update, so the payment row keeps its old
                        ' values.
                        tran.Rollback()
                    Catch exRollback As Exception
                        '/// Diosplay error msg for user alert ///
                        DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Staff Edit Payment RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If ConnSave.State = ConnectionState.Open Then
                            ConnSave.Close()
                        End If

                        '/// Flow control ///
                        Exit Sub
                    End Try
                    ' ConnSave is shared by the whole form, so it is closed here to leave it ready
                    ' for the next Open.
                    If ConnSave.State = ConnectionState.Open Then
                        ConnSave.Close()
                    End If

                    '/// Diosplay error msg for user alert ///
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Staff Edit Payment Save")

                    '/// Flow control ///
                    Exit Sub
                End Try
            End With
        End Using


        '/// Our second query will update data in account transaction table with debit amount ///
        strsql = ""

        ' The ledger row is matched by the payment Id as TranId and by TranType "Payments". If no
        ' row matches, nothing changes there and the commit still goes ahead.
        strsql = strsql & "UPDATE AccountRegister SET TranDate = @TranDate, Description = @Description, DrAmt = @DrAmt,"
        strsql = strsql & "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranId = @TranId and TranType = @TranType"


        '/// Create command object and execute it within transaction ///
        Using command As SqlCeCommand = New SqlCeCommand()
            command.Transaction = tran
            command.Connection = ConnSave
            command.CommandType = CommandType.Text
            command.CommandText = strsql
            With command
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Description", txtdescription)
                .Parameters.AddWithValue("@DrAmt", strpaidAmt)
                ' This value must match the TranType used for payment entries in AccountRegister,
                ' or the ledger row is not found.
                .Parameters.AddWithValue("@TranType", "Payments")
                .Parameters.AddWithValue("@TranId", strtranid)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' Rollback here also undoes the PaymentRegister update that already
                        ' succeeded.
                        tran.Rollback()
                    Catch exRollback As Exception
                        '/// Diosplay error msg for user alert ///
                        DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Staff Edit Payment 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        tran.Dispose()
                        If ConnSave.State = ConnectionState.Open Then
                            ConnSave.Close()
                        End If

                        '/// Flow control ///
                        Exit Sub
                    End Try
                    If ConnSave.State = ConnectionState.Open Then
                        ConnSave.Close()
                    End If

                    '/// Diosplay error msg for user alert ///
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Edit Payment 2 Save")

                    '/// Flow control ///
                    Exit Sub
                End Try
            End With
        End Using
        ' Runs only when both updates succeeded, so the payment row and its ledger row change
        ' together or not at all. CommitMode.Immediate flushes to the database file before
        ' returning.
        tran.Commit(CommitMode.Immediate)

        ' Closed before the parent screens reload, so the shared connection is not held while they
        ' read.
        If ConnSave.State = ConnectionState.Open Then
            ConnSave.Close()
        End If

        '/// Set flag value ///
        My.Forms.StaffAccountForm.HasChanges = True

        '/// Display success msg ///
        MessageBox.Show(String.Format("'{0}' Payment Updated Successfully", txtdescription), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        '/// Log messgae for monitoring and bug fixing purpose ///
        DatabaseLogging.LogEvent(String.Format("'{0}' payment updated successfully in '{1}' staff account", txtdescription, My.Forms.StaffAccountForm.StaffName), "User", "Staff Payment Update")


        '/// Display data in grid ///
        My.Forms.StaffAccountForm.LoadGrid()

        '/// Display form level summary ///
        My.Forms.StaffAccountForm.ReloadAccountDetails()

        '/// Refresh parent form ///
        My.Forms.StaffPaymentForm.RefreshPayments()

        '/// Set focus on parent form ///
        My.Forms.StaffPaymentForm.Focus()

        '/// Close the form ///
        Me.Close()

    End Sub

    ''' <summary>
    ''' The designer sets KeyPreview, so these keys reach the form even while a child control has
    ''' focus. Ctrl+S goes through the same checks as the Update button.
    ''' </summary>
    Private Sub frmtp_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Escape) Then

            '/// Close the form ///
            Me.Close()

            '/// Mark event as handled ///
            e.Handled = True

        ElseIf (e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control) Then

            '/// Call click event of update button ///
            UpdateButton.PerformClick()

            '/// Mark event as handled ///
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and a single dot. For example, with "12.34" and the caret after
    ''' the dot, 5 - 2 = 3, so a third decimal digit is refused. Digits before the dot are still
    ''' allowed.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        '/// Check if key press event is number, control key or dot ///
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then

            '/// Mark event as handled ///
            e.Handled = True

            '/// Flow control ///
            Exit Sub

        End If

        '/// Check if key press event is dot and text contains dot ///
        If AmountTextBox.Text.Contains(".") = True And e.KeyChar = "." Then

            '/// Mark event as handled ///
            e.Handled = True

        End If

        '/// Check if key press event is number and text contains dot ///
        If AmountTextBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) Then

            '/// Check if cursor position is greater than text dot position ///
            If AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then

                '/// Check if length of number after dot is equal two ///
                If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then

                    '/// Mark event as handled ///
                    e.Handled = True

                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Every mode change clears the reference, so a number typed for one mode never carries over to
    ''' another. Cash disables the field because it has no reference.
    ''' </summary>
    Private Sub cmbpaymode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PaymentModeComboBox.SelectedIndexChanged
        '/// Switch through combo box selected values ///
        Select Case PaymentModeComboBox.SelectedItem

            Case "Cash"
                TranIdLabel.Text = "Txn. ID"
                TranIdTextBox.Enabled = False
                TranIdTextBox.Text = ""
            Case "Cheque"
                TranIdLabel.Text = "Cheque No."
                TranIdTextBox.Enabled = True
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Text = ""
            Case "Card Payment"
                TranIdLabel.Text = "Last 5 Digit"
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Enabled = True
                TranIdTextBox.Text = ""
            Case "Mobile Wallet"
                TranIdLabel.Text = "Txn. ID"
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Enabled = True
                TranIdTextBox.Text = ""
            Case "Demand Draft"
                TranIdLabel.Text = "D.D. No."
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Enabled = True
                TranIdTextBox.Text = ""
            Case "Bank Transfer"
                TranIdLabel.Text = "Txn. ID"
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Enabled = True
                TranIdTextBox.Text = ""
            Case Else
                TranIdLabel.Text = "Txn. ID"
                TranIdTextBox.Enabled = True
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Blocking these keys stops the keyboard from stepping or jumping the date. It then changes
    ''' only by typing or through the drop-down.
    ''' </summary>
    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        '/// Check key press event is home, end, down or up key ///
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then

            '/// Mark event as handled ///
            e.Handled = True

        End If
    End Sub
End Class
