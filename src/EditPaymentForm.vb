' Loads one customer payment into an edit form and writes the changes back to both the payment
' register and the customer's account ledger. On load, the record Id is taken from a value handed
' over through DashboardForm, the payment-mode list is filled, and the stored row is shown. On
' save, rights and input are checked, the mode label and a description are built, and both tables
' are updated inside one transaction. After the commit, the account, dashboard and recent-payment
' views on other forms are refreshed.
Imports System.Data.SqlServerCe

Public Class EditPaymentForm
    ''' <summary>
    ''' One connection serves the whole form; each operation opens it and closes it again.
    ''' </summary>
    Private strcon As String = BillingData.GetConnectionString()
    Private cn As New SqlCeConnection(strcon)
    ''' <summary>
    ''' Holds the PaymentRegister Id of the payment being edited; the same value is the TranId of
    ''' its AccountRegister row.
    ''' </summary>
    Private id As String = String.Empty
    '*****************************Form Event Handle*****************************
    Private Sub EditPaymentForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Dont delete this
        If UserRights.IsAllowed("global_date_lock", "View") Then DatePicker.Enabled = False

        loadvariables()

        ' Setting index 0 raises change_paymode, so the reference label and box are set before the
        ' stored values are loaded. The first item is the first bank lookup row, or "Cheque" if
        ' the lookup table is empty.
        PaymentModeCombo.SelectedIndex = 0

        CurrencySignLabel.Text = Defaults.CurrencySymbol

        ' The Id is cleared right after being read, so a later opening of the form does not reuse
        ' it; with no Id, the form closes at once.
        If DashboardForm.DocumentNumber <> String.Empty Then
            id = DashboardForm.DocumentNumber
            DashboardForm.DocumentNumber = String.Empty
            Loadpayments()
        Else
            CustomerPaymentForm.Focus()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Bank names from the lookup table come first, followed by the five fixed modes, so any
    ''' unlisted mode that save sees is a bank name.
    ''' </summary>
    Private Sub loadvariables()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dt.Rows.Count - 1
            PaymentModeCombo.Items.Add(dt.Rows(i).Item(0).ToString)
        Next
        PaymentModeCombo.Items.Add("Cheque")
        PaymentModeCombo.Items.Add("Card Payment")
        PaymentModeCombo.Items.Add("Mobile Wallet")
        PaymentModeCombo.Items.Add("Demand Draft")
        PaymentModeCombo.Items.Add("Bank Transfer")
    End Sub


    ''' <summary>
    ''' Reads the single payment row for id and copies each non-null column into its control.
    ''' </summary>
    Private Sub Loadpayments()
        cn.Open()
        Dim sql As String = "Select * from PaymentRegister WHERE Id = @Id"
        Dim cmd As New SqlCeCommand(sql, cn)
        cmd.Parameters.AddWithValue("Id", id)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd.Item("TranDate") IsNot DBNull.Value Then DatePicker.Value = CType(rd.Item("TranDate"), Date)
            If rd.Item("Amount") IsNot DBNull.Value Then AmountBox.Text = AppUtilities.FormatAmount(CType(rd.Item("Amount").ToString, Decimal))
            ' Save stores "Card" for "Card Payment", so it is mapped back here. The mode is set
            ' before PaymentRef because a mode change clears TransactionIdBox.
            If rd.Item("PaymentMode") IsNot DBNull.Value Then PaymentModeCombo.SelectedItem = If(rd.Item("PaymentMode").ToString = "Card", "Card Payment", rd.Item("PaymentMode").ToString)
            If rd.Item("PaymentRef") IsNot DBNull.Value Then TransactionIdBox.Text = rd.Item("PaymentRef").ToString
            If rd.Item("Remarks") IsNot DBNull.Value Then RemarksBox.Text = rd.Item("Remarks").ToString
        End If
        rd.Close()
        cn.Close()
    End Sub

    Private Sub save(sender As Object, e As EventArgs) Handles SaveButton.Click
        If CustomerAccountForm.IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If UserRights.IsAllowed("customer_payment", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Trim(AmountBox.Text) = "" Then
            AmountErrorIcon.Visible = True
            If DashboardForm.ConfirmActions = True Then MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AmountBox.Focus()
            Exit Sub
        Else
            AmountErrorIcon.Visible = False
        End If

        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to update payment for customer '" + CustomerAccountForm._clientName + "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        Dim tranRef As String = Trim(TransactionIdBox.Text)
        Dim desc As String = String.Empty
        Dim remarks As String = Trim(RemarksBox.Text)
        Dim amount As String = Trim(AmountBox.Text)
        Dim modeOutPut As String = String.Empty

        ' An empty remark falls back to "Customer Dues".
        If remarks.Length < 1 Then remarks = "Customer Dues"

        ' Works out the stored mode text and the ledger description from the chosen item. For
        ' example, "Cheque" with reference 1234 gives mode "Cheque" and description "Cheque
        ' Payment (Cheque No. : 1234)". "Cash" matches only when the lookup table supplies that
        ' name.
        Select Case PaymentModeCombo.SelectedItem
            Case "Cash"
                desc = "Cash Payment"
                modeOutPut = "Cash"
            Case "Cheque"
                modeOutPut = "Cheque"
                desc = "Cheque Payment"
                If Trim(TransactionIdBox.Text) <> "" Then desc += " (Cheque No. : " + tranRef + ")"
            Case "Card Payment"
                modeOutPut = "Card"
                desc = "Card Payment"
                If Trim(TransactionIdBox.Text) <> "" Then desc += " (Ending with " + tranRef + ")"
            Case "Mobile Wallet"
                modeOutPut = "Mobile Wallet"
                desc = "Mobile Wallet Payment"
                If Trim(TransactionIdBox.Text) <> "" Then desc += " (Txn. ID : " + tranRef + ")"
            Case "Demand Draft"
                modeOutPut = "Demand Draft"
                desc = "Demand Draft Payment"
                If Trim(TransactionIdBox.Text) <> "" Then desc += " (DD No. : " + tranRef + ")"
            Case "Bank Transfer"
                modeOutPut = "Bank Transfer"
                desc = "Bank Transfer Payment"
                If Trim(TransactionIdBox.Text) <> "" Then desc += " (Txn. ID : " + tranRef + ")"
            ' Any other item is a bank name from the lookup table; its name is stored as the mode,
            ' and the description is a generic "Bank Payment".
            Case Else
                modeOutPut = PaymentModeCombo.SelectedItem.ToString
                desc = "Bank Payment"
                If Trim(TransactionIdBox.Text) <> "" Then desc += " (Txn. ID : " + tranRef + ")"
        End Select

        cn.Open()
        ' Both updates share this transaction, so the payment row and its ledger row change
        ' together, and the commit happens only after both succeed.
        Dim trn As SqlCeTransaction = cn.BeginTransaction
        Dim sql As String = String.Empty

        sql = String.Empty
        sql += "UPDATE PaymentRegister SET TranDate = @TranDate, PaymentMode = @PaymentMode, PaymentRef = @PaymentRef, Description = @Description, Amount = @Amount, "
        ' The UpdatedBy and UpdatedOn columns are filled through parameters named @CreatedBy and
        ' @CreatedOn.
        sql += "Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using cmd As New SqlCeCommand
            cmd.Transaction = trn
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            With cmd
                .Parameters.AddWithValue("@Id", id)
                ' Only the date part is stored; the time of day is dropped.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@PaymentMode", modeOutPut)
                .Parameters.AddWithValue("@PaymentRef", tranRef)
                .Parameters.AddWithValue("@Description", desc)
                .Parameters.AddWithValue("@Amount", amount)
                .Parameters.AddWithValue("@Remarks", remarks)
                ' The updater is recorded as Defaults.CompanyName, not the logged-in user.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If the rollback itself throws, that error is logged and the method exits without
                ' running the close below.
                Try
                    trn.Rollback()
                Catch exp As Exception
                    DatabaseLogging.LogEvent(exp.ToString.Substring(0, 250), "Error", "Client Edit Payment RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If cn.State = ConnectionState.Open Then cn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Edit Payment Save")
                Exit Sub
            End Try
        End Using

        sql = String.Empty
        ' Finds the ledger entry for this payment by TranId equal to the payment Id and TranType
        ' "Payments". The same amount is written to CrAmt, so the register and the ledger stay
        ' equal.
        sql += "UPDATE AccountRegister SET TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt,"
        sql += "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranId = @TranId and TranType = @TranType"

        Using cmd As New SqlCeCommand
            cmd.Transaction = trn
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            With cmd
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Description", desc)
                .Parameters.AddWithValue("@CrAmt", amount)
                .Parameters.AddWithValue("@TranType", "Payments")
                .Parameters.AddWithValue("@TranId", id)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trn.Rollback()
                Catch exp As Exception
                    DatabaseLogging.LogEvent(exp.ToString.Substring(0, 250), "Error", "Client Edit Payment 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If cn.State = ConnectionState.Open Then cn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Edit Payment 2 Save")
                Exit Sub
            End Try
        End Using

        ' Immediate commit mode makes the commit flush the changes at once.
        trn.Commit(CommitMode.Immediate)
        If cn.State = ConnectionState.Open Then cn.Close()

        ' Flags CustomerAccountForm that data changed, then reloads its history and balance, the
        ' dashboard summary and the recent-payments list, so other open forms show the new values.
        CustomerAccountForm.isEdited = True

        MessageBox.Show(String.Format("'{0}' Payment Updated Successfully", desc), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("'{0}' payment updated successfully in '{1}' account", desc, CustomerAccountForm._clientName), "User", "Client Payment Update")
        CustomerAccountForm.LoadAccountHistory()
        CustomerAccountForm.RefreshBalance(CustomerAccountForm._clientId2)
        DashboardForm.RefreshInvoiceSummary()
        CustomerPaymentForm.RefreshRecentPayments()
        CustomerPaymentForm.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form, and Ctrl+S runs the same path as clicking Save.
    ''' </summary>
    Private Sub KeyDown_Form(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Limits keystrokes in AmountBox to digits, control keys such as Backspace, and at most one
    ''' decimal point.
    ''' </summary>
    Private Sub validate_amt(sender As Object, e As KeyPressEventArgs) Handles AmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        ' only allow one decimal point
        If AmountBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        ' Blocks a third decimal digit. For "12.34", the point is at index 2 and the length is 5,
        ' so 5 - 2 = 3; a digit typed after the point is refused, but one typed before it is still
        ' accepted.
        If AmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If AmountBox.SelectionStart > AmountBox.Text.IndexOf(".") AndAlso AmountBox.Text.Length - AmountBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the caption of the reference field for each mode and clears any old reference. Only
    ''' "Cash" disables the box, because a cash payment has no reference.
    ''' </summary>
    Private Sub change_paymode(sender As Object, e As EventArgs) Handles PaymentModeCombo.SelectedIndexChanged
        Select Case PaymentModeCombo.SelectedItem
            Case "Cash"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = False
                TransactionIdBox.Text = ""
            Case "Cheque"
                TransactionIdLabel.Text = "Cheque No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Card Payment"
                TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Mobile Wallet"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Demand Draft"
                TransactionIdLabel.Text = "D.D. No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Bank Transfer"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case Else
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
        End Select
    End Sub

    Private Sub DatePicker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DatePicker.KeyDown
        ' Home, End, Up and Down are swallowed, so the date cannot be stepped or jumped from the
        ' keyboard.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then e.Handled = True
    End Sub

End Class
