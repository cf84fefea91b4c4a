' Holds a form that records one loan repayment row in the LoanAcRegister table of a SQL Server
' Compact database, or edits one. The caller sets the three Friend fields before showing the form.
' On load, the form fills the payment-source list from the bank lookup and, when a row Id is
' given, reads that row back into the controls. Saving checks rights, asks for confirmation, maps
' the chosen source to a stored mode and runs an insert or an update inside one transaction. Key
' handlers limit the amount boxes to two decimals, and text-change handlers keep the total equal
' to principal plus interest.
Imports System.Data.SqlServerCe

Public Class LoanPaymentForm

    ''' <summary>
    ''' One connection is shared by LoadData and the save handler, and each of them opens and closes
    ''' it around its own work.
    ''' </summary>
    Dim con1 As String = BillingData.GetConnectionString()
    Dim conn1 As New SqlCeConnection(con1)

    ''' <summary>
    ''' An empty value means a new payment: LoadData is skipped, saving inserts a row and needs the
    ''' "Add" right. Otherwise it is the Id of the row to update, and saving needs the "Update"
    ''' right.
    ''' </summary>
    Friend _loanId As String = String.Empty
    ''' <summary>
    ''' Shown in the confirmation and success messages, and stored as both LoanAcId and LoanAcName
    ''' on insert.
    ''' </summary>
    Friend _loanAccountCode As String = String.Empty
    Friend _loanAccountTitle As String = String.Empty

    Private Sub LoanPaymentForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Users with the View right on global_date_lock cannot change the date, so it keeps its
        ' default or the date loaded from the row.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then 'Global Date Lock
            DatePicker.Enabled = False
        End If

        DatePicker.Focus()
        ' BankDataBind sets the first item again after it appends the bank names.
        PaidFromComboBox.SelectedIndex = 0
        Me.Text = "Loan Payment - " & _loanAccountTitle
        BankDataBind()
        InterestCurrencyLabel.Text = Defaults.CurrencySymbol 'Currency change
        PrincipalCurrencyLabel.Text = Defaults.CurrencySymbol 'Currency change
        TotalCurrencyLabel.Text = Defaults.CurrencySymbol 'Currency change

        ' Runs after BankDataBind so that a bank name stored as PayMode can be found among the
        ' combo items.
        If _loanId <> String.Empty Then
            LoadData()
        End If
    End Sub

    Private Sub BankDataBind()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        ' Column 0 of each lookup row is appended after any items already in the combo, with no
        ' duplicate check.
        For i As Integer = 0 To dt.Rows.Count - 1
            PaidFromComboBox.Items.Add(dt.Rows(i).Item(0).ToString())
        Next
        PaidFromComboBox.SelectedIndex = 0
    End Sub

    Private Sub LoadData()
        conn1.Open()

        Dim selectQuery As String = "Select * from LoanAcRegister where Id = @Id"
        Dim selectCmd As New SqlCeCommand(selectQuery, conn1)

        selectCmd.Parameters.AddWithValue("Id", _loanId)
        Dim reader As SqlCeDataReader = selectCmd.ExecuteReader()

        If reader.Read() = True Then
            ' Each column is tested for DBNull on its own, so a null field leaves its control as
            ' it was.
            If reader("TranDate") IsNot DBNull.Value Then DatePicker.Value = CDate(reader("TranDate"))
            ' Setting principal and interest fires CalculateTotal, so the stored TotalAmt is
            ' written afterwards and overrides that computed sum.
            If reader("PrincipalAmt") IsNot DBNull.Value Then PrincipalTextBox.Text = AppUtilities.FormatAmount(CDec(reader("PrincipalAmt")))
            If reader("InterestAmt") IsNot DBNull.Value Then InterestTextBox.Text = AppUtilities.FormatAmount(CDec(reader("InterestAmt")))
            If reader("TotalAmt") IsNot DBNull.Value Then TotalTextBox.Text = AppUtilities.FormatAmount(CDec(reader("TotalAmt")))

            ' FindStringExact returns -1 for a mode not in the list, which leaves the combo with
            ' no selection.
            If reader("PayMode") IsNot DBNull.Value Then PaidFromComboBox.SelectedIndex = PaidFromComboBox.FindStringExact(CStr(reader("PayMode")))
        End If

        reader.Close()
        conn1.Close()

        DatePicker.Focus()
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' Show Warning if used Lite Edition
        If AccessControl.IsAdminMode Then
            Me.Close()

            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If

        ' A principal of only spaces counts as empty. Interest is not required.
        If Trim(PrincipalTextBox.Text) = "" Then
            If Trim(PrincipalTextBox.Text) = "" Then
                PrincipalErrorIcon.Visible = True
                PrincipalTextBox.Focus()
            Else
                PrincipalErrorIcon.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            PrincipalErrorIcon.Visible = False

            ' The rights check and the confirmation prompt are chosen by whether this is a new
            ' payment or an edit, and either one can end the save before the database is touched.
            If _loanId = String.Empty Then
                If Not UserRights.IsAllowed("loan_account", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show(String.Format("Are you sure to add payment for loan account '{0}' ?", _loanAccountCode), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                If Not UserRights.IsAllowed("loan_account", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show(String.Format("Are you sure to update payment for loan account '{0}' ?", _loanAccountCode), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            ' Maps the displayed choice to the stored PayMode. Only "Card Payment" changes, to
            ' "Card"; every other fixed choice and any bank name is stored exactly as shown.
            Dim vcType As String = String.Empty
            Select Case PaidFromComboBox.SelectedItem
                Case "Cash"
                    vcType = "Cash"
                Case "Cheque"
                    vcType = "Cheque"
                Case "Card Payment"
                    vcType = "Card"
                Case "Mobile Wallet"
                    vcType = "Mobile Wallet"
                Case "Demand Draft"
                    vcType = "Demand Draft"
                Case "Bank Transfer"
                    vcType = "Bank Transfer"
                Case Else
                    vcType = PaidFromComboBox.SelectedItem.ToString()
            End Select

            conn1.Open()
            Dim tr As SqlCeTransaction = conn1.BeginTransaction()

            Dim qr As String = String.Empty

            ' Both statements receive the same parameter set. The insert text uses no @Id, and the
            ' update text uses no @LoanAcId, @LoanAcName or @TranType.
            If _loanId = String.Empty Then
                qr &= "INSERT INTO LoanAcRegister (LoanAcId, LoanAcName, TranDate, TranType, PrincipalAmt, InterestAmt, TotalAmt, PayMode, CreatedBy, CreatedOn) "
                qr &= "VALUES (@LoanAcId, @LoanAcName, @TranDate, @TranType, @PrincipalAmt, @InterestAmt, @TotalAmt, @PayMode, @CreatedBy, @CreatedOn)"
            Else
                qr &= "UPDATE LoanAcRegister SET TranDate = @TranDate, PrincipalAmt = @PrincipalAmt, InterestAmt = @InterestAmt, TotalAmt = @TotalAmt, PayMode = @PayMode, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If

            Using cmd As New SqlCeCommand()
                cmd.Transaction = tr
                cmd.Connection = conn1
                cmd.CommandType = CommandType.Text
                cmd.CommandText = qr

                With cmd
                    .Parameters.AddWithValue("@Id", _loanId)
                    .Parameters.AddWithValue("@LoanAcId", _loanAccountCode)
                    .Parameters.AddWithValue("@LoanAcName", _loanAccountCode)
                    ' Only the date part is kept, so a payment entered at 15:40 is stored at
                    ' midnight of that day.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@TranType", "EMI Paid")
                    ' Val reads the leading numeric part as a Double and gives 0 for an empty box,
                    ' so an empty interest is saved as 0.
                    .Parameters.AddWithValue("@PrincipalAmt", Val(PrincipalTextBox.Text))
                    .Parameters.AddWithValue("@InterestAmt", Val(InterestTextBox.Text))
                    .Parameters.AddWithValue("@TotalAmt", Val(TotalTextBox.Text))
                    .Parameters.AddWithValue("@PayMode", vcType)
                    ' On update, @CreatedBy and @CreatedOn fill UpdatedBy and UpdatedOn, so the
                    ' original creation fields stay untouched.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                ' On failure, the transaction is rolled back, the connection closed, the user
                ' told, and the first 250 characters of the error logged. If the rollback itself
                ' throws, only that error is logged and the method returns at once.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tr.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "LPaid 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn1.State = ConnectionState.Open Then
                        conn1.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "LPaid 1 Save")
                    Exit Sub
                End Try
            End Using

            ' CommitMode.Immediate flushes the change to the database file before Commit returns.
            tr.Commit(CommitMode.Immediate)

            If conn1.State = ConnectionState.Open Then
                conn1.Close()
            End If

            ' Set before Close so that a caller using ShowDialog sees that the save succeeded.
            Me.DialogResult = DialogResult.OK

            If _loanId = String.Empty Then
                MessageBox.Show(String.Format("Loan Account '{0}' Payment Saved Successfully!!", _loanAccountCode), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("Loan Account '{0}' Payment Updated Successfully!!", _loanAccountCode), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Me.Close()
        End If
    End Sub

#Region "Form Level Key Events"
    Private Sub Form_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Return
        End If

        ' Ctrl+S goes through the same checks as clicking Save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
            Return
        End If
    End Sub
#End Region

    Private Sub txtinterest_KeyPress(sender As Object, e As KeyPressEventArgs) Handles InterestTextBox.KeyPress
        ' Lets through digits, control keys such as Backspace, and the decimal point.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            ' If this Is Not a digit then suppress it.
            e.Handled = True
            Return
        End If

        ' Rejects a second decimal point.
        If InterestTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Caps the value at two decimals. For "12.34", the length 5 minus the point index 2 gives
        ' 3, so another digit is refused.
        If InterestTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso InterestTextBox.Text.Length - InterestTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtprincipal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PrincipalTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            ' If this Is Not a digit then suppress it.
            e.Handled = True
            Return
        End If

        If PrincipalTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Uses the same two-decimal rule as the interest box. For "7.50", 4 − 1 = 3, so a digit is
        ' refused.
        If PrincipalTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso PrincipalTextBox.Text.Length - PrincipalTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the total on every change, including changes made by LoadData.
    ''' </summary>
    Private Sub txtprincipal_TextChanged(sender As Object, e As EventArgs) Handles PrincipalTextBox.TextChanged
        CalculateTotal()
    End Sub

    Private Sub txtinterest_TextChanged(sender As Object, e As EventArgs) Handles InterestTextBox.TextChanged
        CalculateTotal()
    End Sub

    Private Sub CalculateTotal()
        ' Formats with the invariant culture so the separator is always '.', which Val can read
        ' back when saving. For example, 100 and 12.5 give "112.5".
        TotalTextBox.Text = (Val(PrincipalTextBox.Text) + Val(InterestTextBox.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Sub
End Class
